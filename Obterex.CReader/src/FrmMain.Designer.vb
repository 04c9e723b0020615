Partial Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.MnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileNuovo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileApri = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileSep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileSalva = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileSalvaCome = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileSep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileSalvaLog = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetLogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuFileSep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuFileEsci = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuModifica = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuModficaConfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStazioneConnetti = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStazioneChiudi = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStazioneSpegni = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuStazioneBar3 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuStazioneReset = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRicaricaCardSFR = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuGara = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRicaricaGara = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuModificaNumeroCalleRo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuModificaCategoria = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuModificaPercorso = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGaraNote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRistampa = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuRistampaOriginale = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuStampaClassificaAllenamento = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStampaSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuStampaClassifiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStampaClassificheCategoria = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStampaClassifichePodio = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuOpzioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImpostazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpzioniLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilita = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRecuperoBackup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuWebServer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitaCopieFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitaMostraMonitor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilitaControlloPunzonature = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelpGuida = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelpBar2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuHelpAttivazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAttivazioneModuli = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuHelpBar1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuHelpInformazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDebug = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDebugStressWebServer = New System.Windows.Forms.ToolStripMenuItem()
        Me.TraduzioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestPercorsiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListIcone = New System.Windows.Forms.ImageList(Me.components)
        Me.sbStatusBar = New System.Windows.Forms.StatusStrip()
        Me._sbStatusBar_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sbMancanti = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._sbStatusBar_Panel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimerTime = New System.Windows.Forms.Timer(Me.components)
        Me.PanelMain = New System.Windows.Forms.Panel()
        Me.picLJ = New System.Windows.Forms.PictureBox()
        Me.picSFR = New System.Windows.Forms.PictureBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.Log = New System.Windows.Forms.RichTextBox()
        Me.LblMsg = New System.Windows.Forms.Label()
        Me.SiComm = New AxSI_Comm.AxSiComm()
        Me.UCSemaforo = New Obterex.CReader.UCSemaforo()
        Me.NotifyIcon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.ToolBar = New System.Windows.Forms.ToolStrip()
        Me.tbConfig = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbCom = New System.Windows.Forms.ToolStripComboBox()
        Me.tbBaudRate = New System.Windows.Forms.ToolStripComboBox()
        Me.tbConnetti = New System.Windows.Forms.ToolStripButton()
        Me.tbDisconnetti = New System.Windows.Forms.ToolStripButton()
        Me.tbSpegniStazione = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbRicarica = New System.Windows.Forms.ToolStripButton()
        Me.tbModicaCallero = New System.Windows.Forms.ToolStripButton()
        Me.tbModificaCategoria = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbMonitor = New System.Windows.Forms.ToolStripButton()
        Me.MainMenu1.SuspendLayout()
        Me.sbStatusBar.SuspendLayout()
        Me.PanelMain.SuspendLayout()
        CType(Me.picLJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSFR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SiComm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolBar.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuModifica, Me.MnuStazione, Me.MnuGara, Me.mnuStampa, Me.MnuOpzioni, Me.mnuUtilita, Me.MnuHelp, Me.mnuDebug})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(635, 24)
        Me.MainMenu1.TabIndex = 10
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFileNuovo, Me.MnuFileApri, Me.MnuFileSep1, Me.MnuFileSalva, Me.MnuFileSalvaCome, Me.MnuFileSep2, Me.MnuFileSalvaLog, Me.ResetLogToolStripMenuItem, Me.MnuFileSep3, Me.MnuFileEsci})
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(37, 20)
        Me.MnuFile.Text = "&File"
        '
        'MnuFileNuovo
        '
        Me.MnuFileNuovo.Image = My.Resources.Resources.Nuovo
        Me.MnuFileNuovo.Name = "MnuFileNuovo"
        Me.MnuFileNuovo.Size = New System.Drawing.Size(143, 22)
        Me.MnuFileNuovo.Text = "Nuovo"
        '
        'MnuFileApri
        '
        Me.MnuFileApri.Image = My.Resources.Resources.Apri
        Me.MnuFileApri.Name = "MnuFileApri"
        Me.MnuFileApri.Size = New System.Drawing.Size(143, 22)
        Me.MnuFileApri.Text = "Apri"
        '
        'MnuFileSep1
        '
        Me.MnuFileSep1.Name = "MnuFileSep1"
        Me.MnuFileSep1.Size = New System.Drawing.Size(140, 6)
        '
        'MnuFileSalva
        '
        Me.MnuFileSalva.Image = My.Resources.Resources.Save
        Me.MnuFileSalva.Name = "MnuFileSalva"
        Me.MnuFileSalva.Size = New System.Drawing.Size(143, 22)
        Me.MnuFileSalva.Text = "Salva"
        '
        'MnuFileSalvaCome
        '
        Me.MnuFileSalvaCome.Name = "MnuFileSalvaCome"
        Me.MnuFileSalvaCome.Size = New System.Drawing.Size(143, 22)
        Me.MnuFileSalvaCome.Text = "Salva come..."
        '
        'MnuFileSep2
        '
        Me.MnuFileSep2.Name = "MnuFileSep2"
        Me.MnuFileSep2.Size = New System.Drawing.Size(140, 6)
        '
        'MnuFileSalvaLog
        '
        Me.MnuFileSalvaLog.Name = "MnuFileSalvaLog"
        Me.MnuFileSalvaLog.Size = New System.Drawing.Size(143, 22)
        Me.MnuFileSalvaLog.Text = "Salva log..."
        '
        'ResetLogToolStripMenuItem
        '
        Me.ResetLogToolStripMenuItem.Name = "ResetLogToolStripMenuItem"
        Me.ResetLogToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.ResetLogToolStripMenuItem.Text = "Reset log"
        '
        'MnuFileSep3
        '
        Me.MnuFileSep3.Name = "MnuFileSep3"
        Me.MnuFileSep3.Size = New System.Drawing.Size(140, 6)
        '
        'MnuFileEsci
        '
        Me.MnuFileEsci.Image = My.Resources.Resources.Esci
        Me.MnuFileEsci.Name = "MnuFileEsci"
        Me.MnuFileEsci.Size = New System.Drawing.Size(143, 22)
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
        Me.MnuStazione.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStazioneConnetti, Me.MnuStazioneChiudi, Me.MnuStazioneSpegni, Me.MnuStazioneBar3, Me.MnuStazioneReset, Me.mnuRicaricaCardSFR})
        Me.MnuStazione.Name = "MnuStazione"
        Me.MnuStazione.Size = New System.Drawing.Size(63, 20)
        Me.MnuStazione.Text = "&Stazione"
        '
        'MnuStazioneConnetti
        '
        Me.MnuStazioneConnetti.Image = My.Resources.Resources.plugconnect
        Me.MnuStazioneConnetti.Name = "MnuStazioneConnetti"
        Me.MnuStazioneConnetti.Size = New System.Drawing.Size(190, 22)
        Me.MnuStazioneConnetti.Text = "&Connetti"
        '
        'MnuStazioneChiudi
        '
        Me.MnuStazioneChiudi.Image = My.Resources.Resources.plugdisconnect
        Me.MnuStazioneChiudi.Name = "MnuStazioneChiudi"
        Me.MnuStazioneChiudi.Size = New System.Drawing.Size(190, 22)
        Me.MnuStazioneChiudi.Text = "Chiudi Connessione"
        '
        'MnuStazioneSpegni
        '
        Me.MnuStazioneSpegni.Image = My.Resources.Resources.Standby
        Me.MnuStazioneSpegni.Name = "MnuStazioneSpegni"
        Me.MnuStazioneSpegni.Size = New System.Drawing.Size(190, 22)
        Me.MnuStazioneSpegni.Text = "Spegni stazione"
        '
        'MnuStazioneBar3
        '
        Me.MnuStazioneBar3.Name = "MnuStazioneBar3"
        Me.MnuStazioneBar3.Size = New System.Drawing.Size(187, 6)
        '
        'MnuStazioneReset
        '
        Me.MnuStazioneReset.Name = "MnuStazioneReset"
        Me.MnuStazioneReset.Size = New System.Drawing.Size(190, 22)
        Me.MnuStazioneReset.Text = "Reset"
        '
        'mnuRicaricaCardSFR
        '
        Me.mnuRicaricaCardSFR.Name = "mnuRicaricaCardSFR"
        Me.mnuRicaricaCardSFR.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.mnuRicaricaCardSFR.Size = New System.Drawing.Size(190, 22)
        Me.mnuRicaricaCardSFR.Text = "Ricarica Card SFR"
        '
        'MnuGara
        '
        Me.MnuGara.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuRicaricaGara, Me.MnuModificaNumeroCalleRo, Me.MnuModificaCategoria, Me.mnuModificaPercorso, Me.mnuGaraNote})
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
        'mnuGaraNote
        '
        Me.mnuGaraNote.Name = "mnuGaraNote"
        Me.mnuGaraNote.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mnuGaraNote.Size = New System.Drawing.Size(215, 22)
        Me.mnuGaraNote.Text = "Note"
        Me.mnuGaraNote.Visible = False
        '
        'mnuStampa
        '
        Me.mnuStampa.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuRistampa, Me.MnuRistampaOriginale, Me.ToolStripMenuItem1, Me.MnuStampaClassificaAllenamento, Me.mnuStampaSeparator, Me.MnuStampaClassifiche, Me.mnuStampaClassificheCategoria, Me.mnuStampaClassifichePodio})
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
        'mnuStampaSeparator
        '
        Me.mnuStampaSeparator.Name = "mnuStampaSeparator"
        Me.mnuStampaSeparator.Size = New System.Drawing.Size(234, 6)
        Me.mnuStampaSeparator.Visible = False
        '
        'MnuStampaClassifiche
        '
        Me.MnuStampaClassifiche.Name = "MnuStampaClassifiche"
        Me.MnuStampaClassifiche.Size = New System.Drawing.Size(237, 22)
        Me.MnuStampaClassifiche.Text = "Classifiche"
        Me.MnuStampaClassifiche.Visible = False
        '
        'mnuStampaClassificheCategoria
        '
        Me.mnuStampaClassificheCategoria.Name = "mnuStampaClassificheCategoria"
        Me.mnuStampaClassificheCategoria.Size = New System.Drawing.Size(237, 22)
        Me.mnuStampaClassificheCategoria.Text = "Classifiche Categoria..."
        Me.mnuStampaClassificheCategoria.Visible = False
        '
        'mnuStampaClassifichePodio
        '
        Me.mnuStampaClassifichePodio.Name = "mnuStampaClassifichePodio"
        Me.mnuStampaClassifichePodio.Size = New System.Drawing.Size(237, 22)
        Me.mnuStampaClassifichePodio.Text = "Podio"
        Me.mnuStampaClassifichePodio.Visible = False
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
        Me.ImpostazioniToolStripMenuItem.Image = My.Resources.Resources.Equipment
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
        Me.mnuUtilita.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRecuperoBackup, Me.mnuWebServer, Me.mnuUtilitaCopieFile, Me.mnuUtilitaMostraMonitor, Me.mnuUtilitaControlloPunzonature})
        Me.mnuUtilita.Name = "mnuUtilita"
        Me.mnuUtilita.Size = New System.Drawing.Size(50, 20)
        Me.mnuUtilita.Text = "Utilità"
        '
        'mnuRecuperoBackup
        '
        Me.mnuRecuperoBackup.Image = CType(resources.GetObject("mnuRecuperoBackup.Image"), System.Drawing.Image)
        Me.mnuRecuperoBackup.Name = "mnuRecuperoBackup"
        Me.mnuRecuperoBackup.Size = New System.Drawing.Size(203, 22)
        Me.mnuRecuperoBackup.Text = "Recupero Backup..."
        '
        'mnuWebServer
        '
        Me.mnuWebServer.Image = CType(resources.GetObject("mnuWebServer.Image"), System.Drawing.Image)
        Me.mnuWebServer.Name = "mnuWebServer"
        Me.mnuWebServer.Size = New System.Drawing.Size(203, 22)
        Me.mnuWebServer.Text = "WebServer..."
        '
        'mnuUtilitaCopieFile
        '
        Me.mnuUtilitaCopieFile.Image = CType(resources.GetObject("mnuUtilitaCopieFile.Image"), System.Drawing.Image)
        Me.mnuUtilitaCopieFile.Name = "mnuUtilitaCopieFile"
        Me.mnuUtilitaCopieFile.Size = New System.Drawing.Size(203, 22)
        Me.mnuUtilitaCopieFile.Text = "Copie File..."
        '
        'mnuUtilitaMostraMonitor
        '
        Me.mnuUtilitaMostraMonitor.Image = CType(resources.GetObject("mnuUtilitaMostraMonitor.Image"), System.Drawing.Image)
        Me.mnuUtilitaMostraMonitor.Name = "mnuUtilitaMostraMonitor"
        Me.mnuUtilitaMostraMonitor.Size = New System.Drawing.Size(203, 22)
        Me.mnuUtilitaMostraMonitor.Text = "Mostra Monitor..."
        '
        'mnuUtilitaControlloPunzonature
        '
        Me.mnuUtilitaControlloPunzonature.Image = My.Resources.Resources.cmdOK16
        Me.mnuUtilitaControlloPunzonature.Name = "mnuUtilitaControlloPunzonature"
        Me.mnuUtilitaControlloPunzonature.Size = New System.Drawing.Size(203, 22)
        Me.mnuUtilitaControlloPunzonature.Text = "Controllo Punzonature..."
        Me.mnuUtilitaControlloPunzonature.Visible = False
        '
        'MnuHelp
        '
        Me.MnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuHelpGuida, Me.MnuHelpBar2, Me.MnuHelpAttivazione, Me.mnuAttivazioneModuli, Me.MnuHelpBar1, Me.MnuHelpInformazioni})
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(24, 20)
        Me.MnuHelp.Text = "&?"
        '
        'MnuHelpGuida
        '
        Me.MnuHelpGuida.Image = My.Resources.Resources.HelpSymbol
        Me.MnuHelpGuida.Name = "MnuHelpGuida"
        Me.MnuHelpGuida.Size = New System.Drawing.Size(174, 22)
        Me.MnuHelpGuida.Text = "Guida"
        '
        'MnuHelpBar2
        '
        Me.MnuHelpBar2.Name = "MnuHelpBar2"
        Me.MnuHelpBar2.Size = New System.Drawing.Size(171, 6)
        '
        'MnuHelpAttivazione
        '
        Me.MnuHelpAttivazione.Image = My.Resources.Resources.Attivazione
        Me.MnuHelpAttivazione.Name = "MnuHelpAttivazione"
        Me.MnuHelpAttivazione.Size = New System.Drawing.Size(174, 22)
        Me.MnuHelpAttivazione.Text = "Attivazione"
        '
        'mnuAttivazioneModuli
        '
        Me.mnuAttivazioneModuli.Image = My.Resources.Resources.Modulo
        Me.mnuAttivazioneModuli.Name = "mnuAttivazioneModuli"
        Me.mnuAttivazioneModuli.Size = New System.Drawing.Size(174, 22)
        Me.mnuAttivazioneModuli.Text = "Attivazione Moduli"
        '
        'MnuHelpBar1
        '
        Me.MnuHelpBar1.Name = "MnuHelpBar1"
        Me.MnuHelpBar1.Size = New System.Drawing.Size(171, 6)
        '
        'MnuHelpInformazioni
        '
        Me.MnuHelpInformazioni.Image = My.Resources.Resources.Checkered_Flag_128
        Me.MnuHelpInformazioni.Name = "MnuHelpInformazioni"
        Me.MnuHelpInformazioni.Size = New System.Drawing.Size(174, 22)
        Me.MnuHelpInformazioni.Text = "Informazioni su"
        '
        'mnuDebug
        '
        Me.mnuDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDebugStressWebServer, Me.TraduzioniToolStripMenuItem, Me.TestPercorsiToolStripMenuItem})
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
        'TestPercorsiToolStripMenuItem
        '
        Me.TestPercorsiToolStripMenuItem.Name = "TestPercorsiToolStripMenuItem"
        Me.TestPercorsiToolStripMenuItem.Size = New System.Drawing.Size(163, 22)
        Me.TestPercorsiToolStripMenuItem.Text = "Test Percorsi"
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
        Me.sbStatusBar.Location = New System.Drawing.Point(0, 353)
        Me.sbStatusBar.Name = "sbStatusBar"
        Me.sbStatusBar.ShowItemToolTips = True
        Me.sbStatusBar.Size = New System.Drawing.Size(635, 24)
        Me.sbStatusBar.TabIndex = 2
        '
        '_sbStatusBar_Panel1
        '
        Me._sbStatusBar_Panel1.AutoSize = False
        Me._sbStatusBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel1.Name = "_sbStatusBar_Panel1"
        Me._sbStatusBar_Panel1.Size = New System.Drawing.Size(314, 24)
        Me._sbStatusBar_Panel1.Spring = True
        Me._sbStatusBar_Panel1.Text = "Nessuna configurazione utilizzata."
        Me._sbStatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._sbStatusBar_Panel1.ToolTipText = "Stato gara"
        '
        'sbMancanti
        '
        Me.sbMancanti.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sbMancanti.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sbMancanti.Margin = New System.Windows.Forms.Padding(0)
        Me.sbMancanti.Name = "sbMancanti"
        Me.sbMancanti.Size = New System.Drawing.Size(29, 24)
        Me.sbMancanti.Text = "      "
        '
        '_sbStatusBar_Panel2
        '
        Me._sbStatusBar_Panel2.AutoSize = False
        Me._sbStatusBar_Panel2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel2.Image = CType(resources.GetObject("_sbStatusBar_Panel2.Image"), System.Drawing.Image)
        Me._sbStatusBar_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel2.Name = "_sbStatusBar_Panel2"
        Me._sbStatusBar_Panel2.Size = New System.Drawing.Size(20, 24)
        '
        '_sbStatusBar_Panel3
        '
        Me._sbStatusBar_Panel3.AutoSize = False
        Me._sbStatusBar_Panel3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        Me._sbStatusBar_Panel4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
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
        Me._sbStatusBar_Panel5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel5.Name = "_sbStatusBar_Panel5"
        Me._sbStatusBar_Panel5.Size = New System.Drawing.Size(81, 24)
        Me._sbStatusBar_Panel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_sbStatusBar_Panel6
        '
        Me._sbStatusBar_Panel6.AutoSize = False
        Me._sbStatusBar_Panel6.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel6.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel6.Name = "_sbStatusBar_Panel6"
        Me._sbStatusBar_Panel6.Size = New System.Drawing.Size(54, 24)
        Me._sbStatusBar_Panel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimerTime
        '
        Me.TimerTime.Enabled = True
        Me.TimerTime.Interval = 30000
        '
        'PanelMain
        '
        Me.PanelMain.Controls.Add(Me.picLJ)
        Me.PanelMain.Controls.Add(Me.picSFR)
        Me.PanelMain.Controls.Add(Me.picLogo)
        Me.PanelMain.Controls.Add(Me.Log)
        Me.PanelMain.Controls.Add(Me.LblMsg)
        Me.PanelMain.Controls.Add(Me.SiComm)
        Me.PanelMain.Controls.Add(Me.UCSemaforo)
        Me.PanelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelMain.Location = New System.Drawing.Point(0, 49)
        Me.PanelMain.Name = "PanelMain"
        Me.PanelMain.Size = New System.Drawing.Size(635, 304)
        Me.PanelMain.TabIndex = 12
        '
        'picLJ
        '
        Me.picLJ.Image = My.Resources.Resources.LearnJoy
        Me.picLJ.Location = New System.Drawing.Point(13, 15)
        Me.picLJ.Name = "picLJ"
        Me.picLJ.Size = New System.Drawing.Size(32, 32)
        Me.picLJ.TabIndex = 18
        Me.picLJ.TabStop = False
        Me.picLJ.Visible = False
        '
        'picSFR
        '
        Me.picSFR.Image = My.Resources.Resources.SFR32x32
        Me.picSFR.Location = New System.Drawing.Point(12, 14)
        Me.picSFR.Name = "picSFR"
        Me.picSFR.Size = New System.Drawing.Size(32, 32)
        Me.picSFR.TabIndex = 17
        Me.picSFR.TabStop = False
        Me.picSFR.Visible = False
        '
        'picLogo
        '
        Me.picLogo.Image = My.Resources.Resources.Obterex32x32
        Me.picLogo.Location = New System.Drawing.Point(13, 14)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(32, 32)
        Me.picLogo.TabIndex = 16
        Me.picLogo.TabStop = False
        '
        'Log
        '
        Me.Log.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Log.Location = New System.Drawing.Point(3, 60)
        Me.Log.Name = "Log"
        Me.Log.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.Log.Size = New System.Drawing.Size(629, 241)
        Me.Log.TabIndex = 15
        Me.Log.Text = ""
        '
        'LblMsg
        '
        Me.LblMsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblMsg.BackColor = System.Drawing.SystemColors.Control
        Me.LblMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblMsg.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblMsg.Location = New System.Drawing.Point(51, 16)
        Me.LblMsg.Name = "LblMsg"
        Me.LblMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblMsg.Size = New System.Drawing.Size(457, 31)
        Me.LblMsg.TabIndex = 14
        Me.LblMsg.Text = "MSG"
        Me.LblMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'SiComm
        '
        Me.SiComm.Enabled = True
        Me.SiComm.Location = New System.Drawing.Point(12, 14)
        Me.SiComm.Name = "SiComm"
        Me.SiComm.OcxState = CType(resources.GetObject("SiComm.OcxState"), System.Windows.Forms.AxHost.State)
        Me.SiComm.Size = New System.Drawing.Size(33, 33)
        Me.SiComm.TabIndex = 13
        Me.SiComm.Visible = False
        '
        'UCSemaforo
        '
        Me.UCSemaforo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.UCSemaforo.BackColor = System.Drawing.SystemColors.Control
        Me.UCSemaforo.Location = New System.Drawing.Point(506, 10)
        Me.UCSemaforo.Margin = New System.Windows.Forms.Padding(0)
        Me.UCSemaforo.Name = "UCSemaforo"
        Me.UCSemaforo.Size = New System.Drawing.Size(120, 40)
        Me.UCSemaforo.TabIndex = 12
        '
        'NotifyIcon
        '
        Me.NotifyIcon.Icon = CType(resources.GetObject("NotifyIcon.Icon"), System.Drawing.Icon)
        Me.NotifyIcon.Text = "Obterex Reader"
        Me.NotifyIcon.Visible = True
        '
        'ToolBar
        '
        Me.ToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbConfig, Me.ToolStripSeparator3, Me.tbCom, Me.tbBaudRate, Me.tbConnetti, Me.tbDisconnetti, Me.tbSpegniStazione, Me.ToolStripSeparator1, Me.tbRicarica, Me.tbModicaCallero, Me.tbModificaCategoria, Me.ToolStripSeparator2, Me.tbMonitor})
        Me.ToolBar.Location = New System.Drawing.Point(0, 24)
        Me.ToolBar.Name = "ToolBar"
        Me.ToolBar.Size = New System.Drawing.Size(635, 25)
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
        Me.tbCom.Enabled = False
        Me.tbCom.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbCom.Name = "tbCom"
        Me.tbCom.Size = New System.Drawing.Size(230, 25)
        Me.tbCom.ToolTipText = "Porta COM"
        '
        'tbBaudRate
        '
        Me.tbBaudRate.Enabled = False
        Me.tbBaudRate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbBaudRate.Name = "tbBaudRate"
        Me.tbBaudRate.Size = New System.Drawing.Size(75, 25)
        Me.tbBaudRate.ToolTipText = "BaudRate"
        '
        'tbConnetti
        '
        Me.tbConnetti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbConnetti.Image = My.Resources.Resources.plugconnect
        Me.tbConnetti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbConnetti.Name = "tbConnetti"
        Me.tbConnetti.Size = New System.Drawing.Size(23, 22)
        Me.tbConnetti.Text = "ToolStripButton1"
        Me.tbConnetti.ToolTipText = "Connetti"
        '
        'tbDisconnetti
        '
        Me.tbDisconnetti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbDisconnetti.Image = My.Resources.Resources.plugdisconnect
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
        Me.tbModicaCallero.ToolTipText = "Modifica Numero Card"
        '
        'tbModificaCategoria
        '
        Me.tbModificaCategoria.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbModificaCategoria.Image = My.Resources.Resources.Categorie
        Me.tbModificaCategoria.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbModificaCategoria.Name = "tbModificaCategoria"
        Me.tbModificaCategoria.Size = New System.Drawing.Size(23, 22)
        Me.tbModificaCategoria.Text = "Cambio Categoria"
        Me.tbModificaCategoria.ToolTipText = "Modifica Categoria"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'tbMonitor
        '
        Me.tbMonitor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMonitor.Image = CType(resources.GetObject("tbMonitor.Image"), System.Drawing.Image)
        Me.tbMonitor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMonitor.Name = "tbMonitor"
        Me.tbMonitor.Size = New System.Drawing.Size(23, 22)
        Me.tbMonitor.Text = "Finestra Monitor"
        '
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(635, 377)
        Me.Controls.Add(Me.PanelMain)
        Me.Controls.Add(Me.ToolBar)
        Me.Controls.Add(Me.sbStatusBar)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(11, 57)
        Me.MinimumSize = New System.Drawing.Size(650, 410)
        Me.Name = "FrmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Obterex Reader"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sbStatusBar.ResumeLayout(False)
        Me.sbStatusBar.PerformLayout()
        Me.PanelMain.ResumeLayout(False)
        CType(Me.picLJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSFR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SiComm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolBar.ResumeLayout(False)
        Me.ToolBar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
