Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuFileNuovo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuFileApri = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuFileSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuFileSalva = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuFileSalvaCome = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuEsportaCSV = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuFileSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuFileSalvaLog = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuFileSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuFileEsci = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuModifica = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuModficaConfig = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuStazione = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuStazioneConnetti = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuStazioneBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuStazioneChiudi = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuStazioneBar2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuStazioneSpegni = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuStazioneBar3 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuStazioneReset = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuGara = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRicaricaGara = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuModificaNumeroCalleRo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuModificaCategoria = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuModificaPercorso = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStampa = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRistampa = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuRistampaOriginale = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuStampaClassificaAllenamento = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuOpzioni = New System.Windows.Forms.ToolStripMenuItem
        Me.ImpostazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpzioniLanguage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilita = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuRecuperoBackup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuWebServer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUtilitaCopieFile = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuVisualizza = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuVisualizzaSemaforo = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuVisualizzaStazione = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuVisualizzaPersonalizza = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuVisualizzaBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuVisualizzaImposta = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuHelpGuida = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuHelpBar2 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuHelpAttivazione = New System.Windows.Forms.ToolStripMenuItem
        Me.MnuHelpBar1 = New System.Windows.Forms.ToolStripSeparator
        Me.MnuHelpInformazioni = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDebug = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDebugStressWebServer = New System.Windows.Forms.ToolStripMenuItem
        Me.TraduzioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ListIcone = New System.Windows.Forms.ImageList(Me.components)
        Me.sbStatusBar = New System.Windows.Forms.StatusStrip
        Me._sbStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.sbMancanti = New System.Windows.Forms.ToolStripStatusLabel
        Me._sbStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me._sbStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me._sbStatusBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me._sbStatusBar_Panel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me._sbStatusBar_Panel6 = New System.Windows.Forms.ToolStripStatusLabel
        Me.SCMain = New System.Windows.Forms.SplitContainer
        Me.CartellaImmagini = New System.Windows.Forms.GroupBox
        Me.SiComm = New AxSI_Comm.AxSiComm
        Me.CartellaPers = New System.Windows.Forms.GroupBox
        Me.cmdReset = New System.Windows.Forms.Button
        Me.TxtTest = New System.Windows.Forms.TextBox
        Me._ImgPers_2 = New System.Windows.Forms.PictureBox
        Me._ImgPers_1 = New System.Windows.Forms.PictureBox
        Me._ImgPers_0 = New System.Windows.Forms.PictureBox
        Me.UCStation = New callero.UCStation
        Me.UCSemaforo = New callero.UCSemaforo
        Me.SCInterno = New System.Windows.Forms.SplitContainer
        Me.LblMsg = New System.Windows.Forms.Label
        Me.Log = New System.Windows.Forms.RichTextBox
        Me.TimerTime = New System.Windows.Forms.Timer(Me.components)
        Me.PanelMain = New System.Windows.Forms.Panel
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolBar = New System.Windows.Forms.ToolStrip
        Me.tbConfig = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.tbCom = New System.Windows.Forms.ToolStripComboBox
        Me.tbBaudRate = New System.Windows.Forms.ToolStripComboBox
        Me.tbConnetti = New System.Windows.Forms.ToolStripButton
        Me.tbDisconnetti = New System.Windows.Forms.ToolStripButton
        Me.tbSpegniStazione = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.tbRicarica = New System.Windows.Forms.ToolStripButton
        Me.tbModicaCallero = New System.Windows.Forms.ToolStripButton
        Me.tbModificaCategoria = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.MainMenu1.SuspendLayout()
        Me.sbStatusBar.SuspendLayout()
        Me.SCMain.Panel1.SuspendLayout()
        Me.SCMain.Panel2.SuspendLayout()
        Me.SCMain.SuspendLayout()
        Me.CartellaImmagini.SuspendLayout()
        CType(Me.SiComm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CartellaPers.SuspendLayout()
        CType(Me._ImgPers_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPers_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._ImgPers_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SCInterno.Panel1.SuspendLayout()
        Me.SCInterno.Panel2.SuspendLayout()
        Me.SCInterno.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        Me.ToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuModifica, Me.MnuStazione, Me.MnuGara, Me.mnuStampa, Me.MnuOpzioni, Me.mnuUtilita, Me.MnuVisualizza, Me.MnuHelp, Me.mnuDebug})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(604, 24)
        Me.MainMenu1.TabIndex = 10
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFileNuovo, Me.MnuFileApri, Me.MnuFileSep1, Me.MnuFileSalva, Me.MnuFileSalvaCome, Me.mnuEsportaCSV, Me.MnuFileSep2, Me.MnuFileSalvaLog, Me.ResetLogToolStripMenuItem, Me.MnuFileSep3, Me.MnuFileEsci})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(37, 20)
        Me.MnuFile.Text = "&File"
        '
        'MnuFileNuovo
        '
        Me.MnuFileNuovo.Image = My.Resources.Resources._1
        Me.MnuFileNuovo.Name = "MnuFileNuovo"
        Me.MnuFileNuovo.Size = New System.Drawing.Size(152, 22)
        Me.MnuFileNuovo.Text = "Nuovo"
        '
        'MnuFileApri
        '
        Me.MnuFileApri.Image = My.Resources.Resources._52
        Me.MnuFileApri.Name = "MnuFileApri"
        Me.MnuFileApri.Size = New System.Drawing.Size(152, 22)
        Me.MnuFileApri.Text = "Apri"
        '
        'MnuFileSep1
        '
        Me.MnuFileSep1.Name = "MnuFileSep1"
        Me.MnuFileSep1.Size = New System.Drawing.Size(149, 6)
        '
        'MnuFileSalva
        '
        Me.MnuFileSalva.Image = My.Resources.Resources._22
        Me.MnuFileSalva.Name = "MnuFileSalva"
        Me.MnuFileSalva.Size = New System.Drawing.Size(152, 22)
        Me.MnuFileSalva.Text = "Salva"
        '
        'MnuFileSalvaCome
        '
        Me.MnuFileSalvaCome.Name = "MnuFileSalvaCome"
        Me.MnuFileSalvaCome.Size = New System.Drawing.Size(152, 22)
        Me.MnuFileSalvaCome.Text = "Salva come..."
        '
        'mnuEsportaCSV
        '
        Me.mnuEsportaCSV.Name = "mnuEsportaCSV"
        Me.mnuEsportaCSV.Size = New System.Drawing.Size(152, 22)
        Me.mnuEsportaCSV.Text = "Esporta CSV..."
        Me.mnuEsportaCSV.Visible = False
        '
        'MnuFileSep2
        '
        Me.MnuFileSep2.Name = "MnuFileSep2"
        Me.MnuFileSep2.Size = New System.Drawing.Size(149, 6)
        '
        'MnuFileSalvaLog
        '
        Me.MnuFileSalvaLog.Name = "MnuFileSalvaLog"
        Me.MnuFileSalvaLog.Size = New System.Drawing.Size(152, 22)
        Me.MnuFileSalvaLog.Text = "Salva log..."
        '
        'ResetLogToolStripMenuItem
        '
        Me.ResetLogToolStripMenuItem.Name = "ResetLogToolStripMenuItem"
        Me.ResetLogToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ResetLogToolStripMenuItem.Text = "Reset log"
        '
        'MnuFileSep3
        '
        Me.MnuFileSep3.Name = "MnuFileSep3"
        Me.MnuFileSep3.Size = New System.Drawing.Size(149, 6)
        '
        'MnuFileEsci
        '
        Me.MnuFileEsci.Image = My.Resources.Resources._33
        Me.MnuFileEsci.Name = "MnuFileEsci"
        Me.MnuFileEsci.Size = New System.Drawing.Size(152, 22)
        Me.MnuFileEsci.Text = "Esci"
        '
        'MnuModifica
        '
        Me.MnuModifica.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuModficaConfig})
        Me.MnuModifica.Name = "MnuModifica"
        Me.MnuModifica.Size = New System.Drawing.Size(66, 20)
        Me.MnuModifica.Text = "&Modifica"
        '
        'MnuModficaConfig
        '
        Me.MnuModficaConfig.Image = My.Resources.Resources.Application
        Me.MnuModficaConfig.Name = "MnuModficaConfig"
        Me.MnuModficaConfig.Size = New System.Drawing.Size(164, 22)
        Me.MnuModficaConfig.Text = "Configurazione..."
        '
        'MnuStazione
        '
        Me.MnuStazione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStazioneConnetti, Me.MnuStazioneBar1, Me.MnuStazioneChiudi, Me.MnuStazioneBar2, Me.MnuStazioneSpegni, Me.MnuStazioneBar3, Me.MnuStazioneReset})
        Me.MnuStazione.Name = "MnuStazione"
        Me.MnuStazione.Size = New System.Drawing.Size(63, 20)
        Me.MnuStazione.Text = "&Stazione"
        '
        'MnuStazioneConnetti
        '
        Me.MnuStazioneConnetti.Image = My.Resources.Resources.plug_connect
        Me.MnuStazioneConnetti.Name = "MnuStazioneConnetti"
        Me.MnuStazioneConnetti.Size = New System.Drawing.Size(180, 22)
        Me.MnuStazioneConnetti.Text = "&Connetti"
        '
        'MnuStazioneBar1
        '
        Me.MnuStazioneBar1.Name = "MnuStazioneBar1"
        Me.MnuStazioneBar1.Size = New System.Drawing.Size(177, 6)
        '
        'MnuStazioneChiudi
        '
        Me.MnuStazioneChiudi.Image = My.Resources.Resources.plug_disconnect_slash
        Me.MnuStazioneChiudi.Name = "MnuStazioneChiudi"
        Me.MnuStazioneChiudi.Size = New System.Drawing.Size(180, 22)
        Me.MnuStazioneChiudi.Text = "Chiudi Connessione"
        '
        'MnuStazioneBar2
        '
        Me.MnuStazioneBar2.Name = "MnuStazioneBar2"
        Me.MnuStazioneBar2.Size = New System.Drawing.Size(177, 6)
        '
        'MnuStazioneSpegni
        '
        Me.MnuStazioneSpegni.Image = My.Resources.Resources.Standby
        Me.MnuStazioneSpegni.Name = "MnuStazioneSpegni"
        Me.MnuStazioneSpegni.Size = New System.Drawing.Size(180, 22)
        Me.MnuStazioneSpegni.Text = "Spegni stazione"
        '
        'MnuStazioneBar3
        '
        Me.MnuStazioneBar3.Name = "MnuStazioneBar3"
        Me.MnuStazioneBar3.Size = New System.Drawing.Size(177, 6)
        '
        'MnuStazioneReset
        '
        Me.MnuStazioneReset.Name = "MnuStazioneReset"
        Me.MnuStazioneReset.Size = New System.Drawing.Size(180, 22)
        Me.MnuStazioneReset.Text = "Reset"
        '
        'MnuGara
        '
        Me.MnuGara.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuRicaricaGara, Me.MnuModificaNumeroCalleRo, Me.MnuModificaCategoria, Me.mnuModificaPercorso})
        Me.MnuGara.Name = "MnuGara"
        Me.MnuGara.Size = New System.Drawing.Size(43, 20)
        Me.MnuGara.Text = "Gara"
        '
        'MnuRicaricaGara
        '
        Me.MnuRicaricaGara.Image = My.Resources.Resources.Obterex16x16
        Me.MnuRicaricaGara.Name = "MnuRicaricaGara"
        Me.MnuRicaricaGara.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.MnuRicaricaGara.Size = New System.Drawing.Size(215, 22)
        Me.MnuRicaricaGara.Text = "Ricarica file gara"
        '
        'MnuModificaNumeroCalleRo
        '
        Me.MnuModificaNumeroCalleRo.Image = My.Resources.Resources.CalleroNol
        Me.MnuModificaNumeroCalleRo.Name = "MnuModificaNumeroCalleRo"
        Me.MnuModificaNumeroCalleRo.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MnuModificaNumeroCalleRo.Size = New System.Drawing.Size(215, 22)
        Me.MnuModificaNumeroCalleRo.Text = "Modifica Numero Card"
        '
        'MnuModificaCategoria
        '
        Me.MnuModificaCategoria.Image = My.Resources.Resources.Categorie
        Me.MnuModificaCategoria.Name = "MnuModificaCategoria"
        Me.MnuModificaCategoria.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.MnuModificaCategoria.Size = New System.Drawing.Size(215, 22)
        Me.MnuModificaCategoria.Text = "Modifica Categoria"
        '
        'mnuModificaPercorso
        '
        Me.mnuModificaPercorso.Image = CType(resources.GetObject("mnuModificaPercorso.Image"), System.Drawing.Image)
        Me.mnuModificaPercorso.Name = "mnuModificaPercorso"
        Me.mnuModificaPercorso.Size = New System.Drawing.Size(215, 22)
        Me.mnuModificaPercorso.Text = "Modifica Percorso"
        '
        'mnuStampa
        '
        Me.mnuStampa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuRistampa, Me.MnuRistampaOriginale, Me.ToolStripMenuItem1, Me.MnuStampaClassificaAllenamento})
        Me.mnuStampa.Name = "mnuStampa"
        Me.mnuStampa.Size = New System.Drawing.Size(59, 20)
        Me.mnuStampa.Text = "Stampa"
        '
        'MnuRistampa
        '
        Me.MnuRistampa.Image = My.Resources.Resources.Print
        Me.MnuRistampa.Name = "MnuRistampa"
        Me.MnuRistampa.Size = New System.Drawing.Size(237, 22)
        Me.MnuRistampa.Text = "Ristampa..."
        '
        'MnuRistampaOriginale
        '
        Me.MnuRistampaOriginale.Name = "MnuRistampaOriginale"
        Me.MnuRistampaOriginale.Size = New System.Drawing.Size(237, 22)
        Me.MnuRistampaOriginale.Text = "Ristampa Sequenza Originale..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(234, 6)
        '
        'MnuStampaClassificaAllenamento
        '
        Me.MnuStampaClassificaAllenamento.Name = "MnuStampaClassificaAllenamento"
        Me.MnuStampaClassificaAllenamento.Size = New System.Drawing.Size(237, 22)
        Me.MnuStampaClassificaAllenamento.Text = "Stampa Classifica Allenamento"
        '
        'MnuOpzioni
        '
        Me.MnuOpzioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImpostazioniToolStripMenuItem, Me.mnuOpzioniLanguage})
        Me.MnuOpzioni.Name = "MnuOpzioni"
        Me.MnuOpzioni.Size = New System.Drawing.Size(60, 20)
        Me.MnuOpzioni.Text = "Opzioni"
        '
        'ImpostazioniToolStripMenuItem
        '
        Me.ImpostazioniToolStripMenuItem.Image = My.Resources.Resources.Setup
        Me.ImpostazioniToolStripMenuItem.Name = "ImpostazioniToolStripMenuItem"
        Me.ImpostazioniToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.ImpostazioniToolStripMenuItem.Text = "Impostazioni..."
        '
        'mnuOpzioniLanguage
        '
        Me.mnuOpzioniLanguage.Image = CType(resources.GetObject("mnuOpzioniLanguage.Image"), System.Drawing.Image)
        Me.mnuOpzioniLanguage.Name = "mnuOpzioniLanguage"
        Me.mnuOpzioniLanguage.Size = New System.Drawing.Size(182, 22)
        Me.mnuOpzioniLanguage.Text = "Lingua (Language)..."
        '
        'mnuUtilita
        '
        Me.mnuUtilita.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecuperoBackup, Me.mnuWebServer, Me.mnuUtilitaCopieFile})
        Me.mnuUtilita.Name = "mnuUtilita"
        Me.mnuUtilita.Size = New System.Drawing.Size(50, 20)
        Me.mnuUtilita.Text = "Utilità"
        '
        'mnuRecuperoBackup
        '
        Me.mnuRecuperoBackup.Image = CType(resources.GetObject("mnuRecuperoBackup.Image"), System.Drawing.Image)
        Me.mnuRecuperoBackup.Name = "mnuRecuperoBackup"
        Me.mnuRecuperoBackup.Size = New System.Drawing.Size(175, 22)
        Me.mnuRecuperoBackup.Text = "Recupero Backup..."
        '
        'mnuWebServer
        '
        Me.mnuWebServer.Image = CType(resources.GetObject("mnuWebServer.Image"), System.Drawing.Image)
        Me.mnuWebServer.Name = "mnuWebServer"
        Me.mnuWebServer.Size = New System.Drawing.Size(175, 22)
        Me.mnuWebServer.Text = "WebServer..."
        '
        'mnuUtilitaCopieFile
        '
        Me.mnuUtilitaCopieFile.Image = CType(resources.GetObject("mnuUtilitaCopieFile.Image"), System.Drawing.Image)
        Me.mnuUtilitaCopieFile.Name = "mnuUtilitaCopieFile"
        Me.mnuUtilitaCopieFile.Size = New System.Drawing.Size(175, 22)
        Me.mnuUtilitaCopieFile.Text = "Copie File..."
        '
        'MnuVisualizza
        '
        Me.MnuVisualizza.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuVisualizzaSemaforo, Me.MnuVisualizzaStazione, Me.MnuVisualizzaPersonalizza, Me.MnuVisualizzaBar1, Me.MnuVisualizzaImposta})
        Me.MnuVisualizza.Name = "MnuVisualizza"
        Me.MnuVisualizza.Size = New System.Drawing.Size(69, 20)
        Me.MnuVisualizza.Text = "&Visualizza"
        '
        'MnuVisualizzaSemaforo
        '
        Me.MnuVisualizzaSemaforo.Checked = True
        Me.MnuVisualizzaSemaforo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MnuVisualizzaSemaforo.Name = "MnuVisualizzaSemaforo"
        Me.MnuVisualizzaSemaforo.Size = New System.Drawing.Size(148, 22)
        Me.MnuVisualizzaSemaforo.Text = "Semaforo"
        '
        'MnuVisualizzaStazione
        '
        Me.MnuVisualizzaStazione.Checked = True
        Me.MnuVisualizzaStazione.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MnuVisualizzaStazione.Name = "MnuVisualizzaStazione"
        Me.MnuVisualizzaStazione.Size = New System.Drawing.Size(148, 22)
        Me.MnuVisualizzaStazione.Text = "Stazione"
        '
        'MnuVisualizzaPersonalizza
        '
        Me.MnuVisualizzaPersonalizza.Checked = True
        Me.MnuVisualizzaPersonalizza.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MnuVisualizzaPersonalizza.Name = "MnuVisualizzaPersonalizza"
        Me.MnuVisualizzaPersonalizza.Size = New System.Drawing.Size(148, 22)
        Me.MnuVisualizzaPersonalizza.Text = "Personalizzata"
        '
        'MnuVisualizzaBar1
        '
        Me.MnuVisualizzaBar1.Name = "MnuVisualizzaBar1"
        Me.MnuVisualizzaBar1.Size = New System.Drawing.Size(145, 6)
        Me.MnuVisualizzaBar1.Visible = False
        '
        'MnuVisualizzaImposta
        '
        Me.MnuVisualizzaImposta.Name = "MnuVisualizzaImposta"
        Me.MnuVisualizzaImposta.Size = New System.Drawing.Size(148, 22)
        Me.MnuVisualizzaImposta.Text = "Personalizza..."
        Me.MnuVisualizzaImposta.Visible = False
        '
        'MnuHelp
        '
        Me.MnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelpGuida, Me.MnuHelpBar2, Me.MnuHelpAttivazione, Me.MnuHelpBar1, Me.MnuHelpInformazioni})
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(24, 20)
        Me.MnuHelp.Text = "&?"
        '
        'MnuHelpGuida
        '
        Me.MnuHelpGuida.Image = My.Resources.Resources.Help_symbol
        Me.MnuHelpGuida.Name = "MnuHelpGuida"
        Me.MnuHelpGuida.Size = New System.Drawing.Size(156, 22)
        Me.MnuHelpGuida.Text = "Guida"
        '
        'MnuHelpBar2
        '
        Me.MnuHelpBar2.Name = "MnuHelpBar2"
        Me.MnuHelpBar2.Size = New System.Drawing.Size(153, 6)
        '
        'MnuHelpAttivazione
        '
        Me.MnuHelpAttivazione.Image = My.Resources.Resources.Attivazione
        Me.MnuHelpAttivazione.Name = "MnuHelpAttivazione"
        Me.MnuHelpAttivazione.Size = New System.Drawing.Size(156, 22)
        Me.MnuHelpAttivazione.Text = "Attivazione"
        '
        'MnuHelpBar1
        '
        Me.MnuHelpBar1.Name = "MnuHelpBar1"
        Me.MnuHelpBar1.Size = New System.Drawing.Size(153, 6)
        '
        'MnuHelpInformazioni
        '
        Me.MnuHelpInformazioni.Image = My.Resources.Resources.SportIdent5
        Me.MnuHelpInformazioni.Name = "MnuHelpInformazioni"
        Me.MnuHelpInformazioni.Size = New System.Drawing.Size(156, 22)
        Me.MnuHelpInformazioni.Text = "Informazioni su"
        '
        'mnuDebug
        '
        Me.mnuDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDebugStressWebServer, Me.TraduzioniToolStripMenuItem})
        Me.mnuDebug.Name = "mnuDebug"
        Me.mnuDebug.Size = New System.Drawing.Size(54, 20)
        Me.mnuDebug.Text = "Debug"
        Me.mnuDebug.Visible = False
        '
        'mnuDebugStressWebServer
        '
        Me.mnuDebugStressWebServer.Name = "mnuDebugStressWebServer"
        Me.mnuDebugStressWebServer.Size = New System.Drawing.Size(163, 22)
        Me.mnuDebugStressWebServer.Text = "Stress WebServer"
        '
        'TraduzioniToolStripMenuItem
        '
        Me.TraduzioniToolStripMenuItem.Name = "TraduzioniToolStripMenuItem"
        Me.TraduzioniToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.TraduzioniToolStripMenuItem.Text = "Traduzioni"
        '
        'ListIcone
        '
        Me.ListIcone.ImageStream = CType(resources.GetObject("ListIcone.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListIcone.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ListIcone.Images.SetKeyName(0, "Verde")
        Me.ListIcone.Images.SetKeyName(1, "Giallo")
        Me.ListIcone.Images.SetKeyName(2, "Rosso")
        Me.ListIcone.Images.SetKeyName(3, "Vuota")
        '
        'sbStatusBar
        '
        Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbStatusBar_Panel1, Me.sbMancanti, Me._sbStatusBar_Panel2, Me._sbStatusBar_Panel3, Me._sbStatusBar_Panel4, Me._sbStatusBar_Panel5, Me._sbStatusBar_Panel6})
        Me.sbStatusBar.Location = New System.Drawing.Point(0, 322)
        Me.sbStatusBar.Name = "sbStatusBar"
        Me.sbStatusBar.ShowItemToolTips = True
        Me.sbStatusBar.Size = New System.Drawing.Size(604, 24)
        Me.sbStatusBar.TabIndex = 2
        '
        '_sbStatusBar_Panel1
        '
        Me._sbStatusBar_Panel1.AutoSize = False
        Me._sbStatusBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Left) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel1.Name = "_sbStatusBar_Panel1"
        Me._sbStatusBar_Panel1.Size = New System.Drawing.Size(283, 24)
        Me._sbStatusBar_Panel1.Spring = True
        Me._sbStatusBar_Panel1.Text = "Nessuna configurazione utilizzata."
        Me._sbStatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._sbStatusBar_Panel1.ToolTipText = "Stato gara"
        '
        'sbMancanti
        '
        Me.sbMancanti.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Left) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sbMancanti.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sbMancanti.Margin = New System.Windows.Forms.Padding(0)
        Me.sbMancanti.Name = "sbMancanti"
        Me.sbMancanti.Size = New System.Drawing.Size(29, 24)
        Me.sbMancanti.Text = "      "
        '
        '_sbStatusBar_Panel2
        '
        Me._sbStatusBar_Panel2.AutoSize = False
        Me._sbStatusBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Left) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel2.Image = CType(resources.GetObject("_sbStatusBar_Panel2.Image"), System.Drawing.Image)
        Me._sbStatusBar_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel2.Name = "_sbStatusBar_Panel2"
        Me._sbStatusBar_Panel2.Size = New System.Drawing.Size(20, 24)
        '
        '_sbStatusBar_Panel3
        '
        Me._sbStatusBar_Panel3.AutoSize = False
        Me._sbStatusBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Left) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel3.Name = "_sbStatusBar_Panel3"
        Me._sbStatusBar_Panel3.Size = New System.Drawing.Size(61, 24)
        Me._sbStatusBar_Panel3.Text = "COM1"
        Me._sbStatusBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_sbStatusBar_Panel4
        '
        Me._sbStatusBar_Panel4.AutoSize = False
        Me._sbStatusBar_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Left) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel4.Name = "_sbStatusBar_Panel4"
        Me._sbStatusBar_Panel4.Size = New System.Drawing.Size(61, 24)
        Me._sbStatusBar_Panel4.Text = "38400"
        Me._sbStatusBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_sbStatusBar_Panel5
        '
        Me._sbStatusBar_Panel5.AutoSize = False
        Me._sbStatusBar_Panel5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Left) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel5.Name = "_sbStatusBar_Panel5"
        Me._sbStatusBar_Panel5.Size = New System.Drawing.Size(81, 24)
        Me._sbStatusBar_Panel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_sbStatusBar_Panel6
        '
        Me._sbStatusBar_Panel6.AutoSize = False
        Me._sbStatusBar_Panel6.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Top Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Left) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel6.Name = "_sbStatusBar_Panel6"
        Me._sbStatusBar_Panel6.Size = New System.Drawing.Size(54, 24)
        Me._sbStatusBar_Panel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'SCMain
        '
        Me.SCMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SCMain.Location = New System.Drawing.Point(0, 0)
        Me.SCMain.Name = "SCMain"
        Me.SCMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SCMain.Panel1
        '
        Me.SCMain.Panel1.Controls.Add(Me.CartellaImmagini)
        Me.SCMain.Panel1MinSize = 100
        '
        'SCMain.Panel2
        '
        Me.SCMain.Panel2.Controls.Add(Me.SCInterno)
        Me.SCMain.Panel2MinSize = 100
        Me.SCMain.Size = New System.Drawing.Size(604, 273)
        Me.SCMain.SplitterDistance = 118
        Me.SCMain.TabIndex = 11
        '
        'CartellaImmagini
        '
        Me.CartellaImmagini.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaImmagini.Controls.Add(Me.SiComm)
        Me.CartellaImmagini.Controls.Add(Me.CartellaPers)
        Me.CartellaImmagini.Controls.Add(Me.UCStation)
        Me.CartellaImmagini.Controls.Add(Me.UCSemaforo)
        Me.CartellaImmagini.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CartellaImmagini.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaImmagini.Location = New System.Drawing.Point(0, 0)
        Me.CartellaImmagini.Name = "CartellaImmagini"
        Me.CartellaImmagini.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaImmagini.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaImmagini.Size = New System.Drawing.Size(604, 118)
        Me.CartellaImmagini.TabIndex = 5
        Me.CartellaImmagini.TabStop = False
        '
        'SiComm
        '
        Me.SiComm.Enabled = True
        Me.SiComm.Location = New System.Drawing.Point(0, 5)
        Me.SiComm.Name = "SiComm"
        Me.SiComm.OcxState = CType(resources.GetObject("SiComm.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SiComm.Size = New System.Drawing.Size(33, 33)
        Me.SiComm.TabIndex = 11
        '
        'CartellaPers
        '
        Me.CartellaPers.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaPers.Controls.Add(Me.cmdReset)
        Me.CartellaPers.Controls.Add(Me.TxtTest)
        Me.CartellaPers.Controls.Add(Me._ImgPers_2)
        Me.CartellaPers.Controls.Add(Me._ImgPers_1)
        Me.CartellaPers.Controls.Add(Me._ImgPers_0)
        Me.CartellaPers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CartellaPers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaPers.Location = New System.Drawing.Point(0, 13)
        Me.CartellaPers.Name = "CartellaPers"
        Me.CartellaPers.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaPers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaPers.Size = New System.Drawing.Size(604, 105)
        Me.CartellaPers.TabIndex = 7
        Me.CartellaPers.TabStop = False
        '
        'cmdReset
        '
        Me.cmdReset.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReset.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReset.Image = CType(resources.GetObject("cmdReset.Image"), System.Drawing.Image)
        Me.cmdReset.Location = New System.Drawing.Point(0, 27)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReset.Size = New System.Drawing.Size(33, 33)
        Me.cmdReset.TabIndex = 8
        Me.cmdReset.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdReset.UseVisualStyleBackColor = False
        Me.cmdReset.Visible = False
        '
        'TxtTest
        '
        Me.TxtTest.AcceptsReturn = True
        Me.TxtTest.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TxtTest.BackColor = System.Drawing.SystemColors.Window
        Me.TxtTest.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtTest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtTest.Location = New System.Drawing.Point(246, 21)
        Me.TxtTest.MaxLength = 0
        Me.TxtTest.Multiline = True
        Me.TxtTest.Name = "TxtTest"
        Me.TxtTest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtTest.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtTest.Size = New System.Drawing.Size(355, 73)
        Me.TxtTest.TabIndex = 8
        Me.TxtTest.Visible = False
        '
        '_ImgPers_2
        '
        Me._ImgPers_2.BackColor = System.Drawing.SystemColors.Control
        Me._ImgPers_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPers_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me._ImgPers_2.Location = New System.Drawing.Point(0, 13)
        Me._ImgPers_2.Margin = New System.Windows.Forms.Padding(0)
        Me._ImgPers_2.Name = "_ImgPers_2"
        Me._ImgPers_2.Size = New System.Drawing.Size(604, 92)
        Me._ImgPers_2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgPers_2.TabIndex = 0
        Me._ImgPers_2.TabStop = False
        Me._ImgPers_2.Visible = False
        '
        '_ImgPers_1
        '
        Me._ImgPers_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPers_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me._ImgPers_1.Location = New System.Drawing.Point(0, 13)
        Me._ImgPers_1.Margin = New System.Windows.Forms.Padding(0)
        Me._ImgPers_1.Name = "_ImgPers_1"
        Me._ImgPers_1.Size = New System.Drawing.Size(604, 92)
        Me._ImgPers_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgPers_1.TabIndex = 1
        Me._ImgPers_1.TabStop = False
        Me._ImgPers_1.Visible = False
        '
        '_ImgPers_0
        '
        Me._ImgPers_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._ImgPers_0.Dock = System.Windows.Forms.DockStyle.Fill
        Me._ImgPers_0.Location = New System.Drawing.Point(0, 13)
        Me._ImgPers_0.Margin = New System.Windows.Forms.Padding(0)
        Me._ImgPers_0.Name = "_ImgPers_0"
        Me._ImgPers_0.Size = New System.Drawing.Size(604, 92)
        Me._ImgPers_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._ImgPers_0.TabIndex = 2
        Me._ImgPers_0.TabStop = False
        Me._ImgPers_0.Visible = False
        '
        'UCStation
        '
        Me.UCStation.BackColor = System.Drawing.SystemColors.Control
        Me.UCStation.BackgroundImage = CType(resources.GetObject("UCStation.BackgroundImage"), System.Drawing.Image)
        Me.UCStation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.UCStation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UCStation.Location = New System.Drawing.Point(0, 13)
        Me.UCStation.Margin = New System.Windows.Forms.Padding(0)
        Me.UCStation.Name = "UCStation"
        Me.UCStation.Size = New System.Drawing.Size(604, 105)
        Me.UCStation.TabIndex = 10
        '
        'UCSemaforo
        '
        Me.UCSemaforo.BackColor = System.Drawing.SystemColors.Control
        Me.UCSemaforo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UCSemaforo.Location = New System.Drawing.Point(0, 13)
        Me.UCSemaforo.Margin = New System.Windows.Forms.Padding(0)
        Me.UCSemaforo.Name = "UCSemaforo"
        Me.UCSemaforo.Size = New System.Drawing.Size(604, 105)
        Me.UCSemaforo.TabIndex = 9
        '
        'SCInterno
        '
        Me.SCInterno.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SCInterno.Location = New System.Drawing.Point(0, 0)
        Me.SCInterno.Name = "SCInterno"
        Me.SCInterno.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SCInterno.Panel1
        '
        Me.SCInterno.Panel1.Controls.Add(Me.LblMsg)
        '
        'SCInterno.Panel2
        '
        Me.SCInterno.Panel2.Controls.Add(Me.Log)
        Me.SCInterno.Size = New System.Drawing.Size(604, 151)
        Me.SCInterno.SplitterDistance = 31
        Me.SCInterno.TabIndex = 0
        '
        'LblMsg
        '
        Me.LblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.LblMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LblMsg.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMsg.Location = New System.Drawing.Point(0, 0)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMsg.Size = New System.Drawing.Size(604, 31)
        Me.LblMsg.TabIndex = 2
        Me.LblMsg.Text = "MSG"
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Log
        '
        Me.Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Log.Location = New System.Drawing.Point(0, 0)
        Me.Log.Name = "Log"
        Me.Log.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.Log.Size = New System.Drawing.Size(604, 116)
        Me.Log.TabIndex = 1
        Me.Log.Text = ""
        '
        'TimerTime
        '
        Me.TimerTime.Enabled = True
        Me.TimerTime.Interval = 30000
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.SCMain)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 49)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(604, 273)
        Me.PanelMain.TabIndex = 12
        '
        'NotifyIcon
        '
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Obterex Si-Card"
        Me.NotifyIcon.Visible = True
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbConfig, Me.ToolStripSeparator3, Me.tbCom, Me.tbBaudRate, Me.tbConnetti, Me.tbDisconnetti, Me.tbSpegniStazione, Me.ToolStripSeparator1, Me.tbRicarica, Me.tbModicaCallero, Me.tbModificaCategoria, Me.ToolStripSeparator2})
        Me.ToolBar.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Size = New System.Drawing.Size(604, 25)
        Me.ToolBar.TabIndex = 13
        Me.ToolBar.Text = "ToolBar"
        '
        'tbConfig
        '
        Me.tbConfig.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbConfig.Image = My.Resources.Resources.Application
        Me.tbConfig.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbConfig.Name = "tbConfig"
        Me.tbConfig.Size = New System.Drawing.Size(23, 22)
        Me.tbConfig.Text = "ToolStripButton1"
        Me.tbConfig.ToolTipText = "Configurazione"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'tbCom
        '
        Me.tbCom.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCom.Name = "tbCom"
        Me.tbCom.Size = New System.Drawing.Size(230, 25)
        Me.tbCom.ToolTipText = "Porta COM"
        '
        'tbBaudRate
        '
        Me.tbBaudRate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBaudRate.Name = "tbBaudRate"
        Me.tbBaudRate.Size = New System.Drawing.Size(75, 25)
        Me.tbBaudRate.ToolTipText = "BaudRate"
        '
        'tbConnetti
        '
        Me.tbConnetti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbConnetti.Image = My.Resources.Resources.plug_connect
        Me.tbConnetti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbConnetti.Name = "tbConnetti"
        Me.tbConnetti.Size = New System.Drawing.Size(23, 22)
        Me.tbConnetti.Text = "ToolStripButton1"
        Me.tbConnetti.ToolTipText = "Connetti"
        '
        'tbDisconnetti
        '
        Me.tbDisconnetti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbDisconnetti.Image = My.Resources.Resources.plug_disconnect_slash
        Me.tbDisconnetti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbDisconnetti.Name = "tbDisconnetti"
        Me.tbDisconnetti.Size = New System.Drawing.Size(23, 22)
        Me.tbDisconnetti.Text = "ToolStripButton1"
        Me.tbDisconnetti.ToolTipText = "Disconnetti"
        '
        'tbSpegniStazione
        '
        Me.tbSpegniStazione.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbSpegniStazione.Image = My.Resources.Resources.Standby
        Me.tbSpegniStazione.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbSpegniStazione.Name = "tbSpegniStazione"
        Me.tbSpegniStazione.Size = New System.Drawing.Size(23, 22)
        Me.tbSpegniStazione.Text = "Spegni stazione"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'tbRicarica
        '
        Me.tbRicarica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbRicarica.Image = My.Resources.Resources.Obterex16x16
        Me.tbRicarica.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbRicarica.Name = "tbRicarica"
        Me.tbRicarica.Size = New System.Drawing.Size(23, 22)
        Me.tbRicarica.Text = "ToolStripButton1"
        Me.tbRicarica.ToolTipText = "Ricarica Gara"
        '
        'tbModicaCallero
        '
        Me.tbModicaCallero.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbModicaCallero.Image = My.Resources.Resources.CalleroNol
        Me.tbModicaCallero.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbModicaCallero.Name = "tbModicaCallero"
        Me.tbModicaCallero.Size = New System.Drawing.Size(23, 22)
        Me.tbModicaCallero.Text = "ToolStripButton1"
        Me.tbModicaCallero.ToolTipText = "Modifica Callero"
        '
        'tbModificaCategoria
        '
        Me.tbModificaCategoria.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbModificaCategoria.Image = My.Resources.Resources.Categorie
        Me.tbModificaCategoria.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbModificaCategoria.Name = "tbModificaCategoria"
        Me.tbModificaCategoria.Size = New System.Drawing.Size(23, 22)
        Me.tbModificaCategoria.Text = "ToolStripButton2"
        Me.tbModificaCategoria.ToolTipText = "Modifica Categoria"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(604, 346)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.sbStatusBar)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 57)
        Me.Name = "FrmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Obterex Si-Card"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sbStatusBar.ResumeLayout(False)
        Me.sbStatusBar.PerformLayout()
        Me.SCMain.Panel1.ResumeLayout(False)
        Me.SCMain.Panel2.ResumeLayout(False)
        Me.SCMain.ResumeLayout(False)
        Me.CartellaImmagini.ResumeLayout(False)
        CType(Me.SiComm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CartellaPers.ResumeLayout(False)
        Me.CartellaPers.PerformLayout()
        CType(Me._ImgPers_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPers_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._ImgPers_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SCInterno.Panel1.ResumeLayout(False)
        Me.SCInterno.Panel2.ResumeLayout(False)
        Me.SCInterno.ResumeLayout(False)
        Me.PanelMain.ResumeLayout(False)
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
