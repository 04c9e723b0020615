Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form.
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuOOLXmlInternetMD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOOLXmlMD = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOOLXlsMD = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEsportaMD = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEsportaMDRicalcolaClassifiche = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuEsportaMDExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDQuoteElencoSocieta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDElencoSocietaQuote = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuEsportaMDExcelClassificaTempo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEsportaMDExcelClassificaPunti = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuEsportaMDExcelClassificaPuntiCircuito = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMDClassificaSocietaExcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMDExcelPersonalizzato = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDEsportaPdf = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDEsportaPDFListaIscritti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDPdfGriglie = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuMDEsportaPdfTempo = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDEsportaPdfPunti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMDPDFPodioTempo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDPDFPodioPunti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMDPDFClassificaSocieta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDEsportaFiso = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDEsportaRisultatiGaraUnica = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsportaMDObterex = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsportaMDObterexLive = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsportaMDObterexAppAndroid = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEsportaMDObterexRegistraEvento = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDUtilita = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDPlugins = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDPluginsConfigurazionePlugins = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDPluginsSeparetor = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMDRicalcolaQuote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDSpostaQuote = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDCopiaFileGara = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDCalleRoANoleggio = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDRiassegnaPettorali = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDPettoraliDisponibili = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDUtilitaWebServer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDUtilitaEstraiGiuriaGara = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDElencoAtleti = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDElencoAlteti = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDElencoSocieta = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDElencoNazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDElencoListeBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDElenchiUtilita = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDElencoEsporta = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDElencoImporta = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDElencoResetElenchi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDOpzioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDOpzioniImpostazioni = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDOpzioniLingua = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuMDOpzioniImmagini = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDOpzioniImpostazioniOris = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDHelpGuida = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuMDHelpContribuisci = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDHelpAttivazione = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDAttivazioneModuli = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDHelpFeedback = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuMDHelpAggiornamenti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.MnuMDHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDDebug = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportaOOLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CodiceSocietàOOLToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PettoraliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlloVacantiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticheNazioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblGara = New System.Windows.Forms.Label()
        Me.tbMultiDays = New System.Windows.Forms.ToolStrip()
        Me.tbMDNuovo = New System.Windows.Forms.ToolStripButton()
        Me.tbMDApri = New System.Windows.Forms.ToolStripButton()
        Me.tbMDSalva = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbMDGare = New System.Windows.Forms.ToolStripButton()
        Me.tbMDApriGara = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbMDIscrizioni = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbMDCerca = New System.Windows.Forms.ToolStripButton()
        Me.tbMDHelp = New System.Windows.Forms.ToolStripButton()
        Me.TimerTest = New System.Windows.Forms.Timer(Me.components)
        Me.TimerLic = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSave = New System.Windows.Forms.Timer(Me.components)
        Me.TimerCertificati = New System.Windows.Forms.Timer(Me.components)
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.MnuEsportaIOF30GrigliaPerPartenza = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1.SuspendLayout()
        Me.tbToolBar.SuspendLayout()
        Me.sbStatusBar.SuspendLayout()
        Me.MenuMD.SuspendLayout()
        Me.tbMultiDays.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFile, Me.MnuPreGara, Me.MnuGara, Me.MnuStampe, Me.MnuImporta, Me.MnuEsporta, Me.MnuEsegui, Me.MnuElenchi, Me.MnuOpzioni, Me.MnuOpzion, Me.MnuVisualizza, Me.mnuDatiSlave, Me.MnuHelp, Me.MnuNuovaVersione, Me.mnuDebug})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(799, 24)
        Me.MainMenu1.TabIndex = 2
        '
        'MnuFile
        '
        Me.MnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.mnuFileApriXml, Me.mnuFileApriDaWeb, Me.MnuFileChiudi, Me.mnuFileBar0, Me.mnuFileSave, Me.mnuFileSaveAs, Me.mnuFileBar2, Me.MnuFileFilesRecenti, Me.mnuFileBar3, Me.mnuFileExit})
        Me.MnuFile.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuFile.Name = "MnuFile"
        Me.MnuFile.Size = New System.Drawing.Size(37, 20)
        Me.MnuFile.Text = "&File"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Image = CType(resources.GetObject("mnuFileNew.Image"), System.Drawing.Image)
        Me.mnuFileNew.Name = "mnuFileNew"
        Me.mnuFileNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuFileNew.Size = New System.Drawing.Size(180, 22)
        Me.mnuFileNew.Text = "Nu&ovo"
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Image = CType(resources.GetObject("mnuFileOpen.Image"), System.Drawing.Image)
        Me.mnuFileOpen.Name = "mnuFileOpen"
        Me.mnuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFileOpen.Size = New System.Drawing.Size(180, 22)
        Me.mnuFileOpen.Text = "&Apri..."
        '
        'mnuFileApriXml
        '
        Me.mnuFileApriXml.Image = Global.Obterex.My.Resources.Resources.Iof
        Me.mnuFileApriXml.Name = "mnuFileApriXml"
        Me.mnuFileApriXml.Size = New System.Drawing.Size(180, 22)
        Me.mnuFileApriXml.Text = "Apri xml (Iof 3.0)..."
        '
        'mnuFileApriDaWeb
        '
        Me.mnuFileApriDaWeb.Image = CType(resources.GetObject("mnuFileApriDaWeb.Image"), System.Drawing.Image)
        Me.mnuFileApriDaWeb.Name = "mnuFileApriDaWeb"
        Me.mnuFileApriDaWeb.Size = New System.Drawing.Size(180, 22)
        Me.mnuFileApriDaWeb.Text = "Apri da WebServer..."
        '
        'MnuFileChiudi
        '
        Me.MnuFileChiudi.Image = CType(resources.GetObject("MnuFileChiudi.Image"), System.Drawing.Image)
        Me.MnuFileChiudi.Name = "MnuFileChiudi"
        Me.MnuFileChiudi.Size = New System.Drawing.Size(180, 22)
        Me.MnuFileChiudi.Text = "&Chiudi Gara Singola"
        '
        'mnuFileBar0
        '
        Me.mnuFileBar0.Name = "mnuFileBar0"
        Me.mnuFileBar0.Size = New System.Drawing.Size(177, 6)
        '
        'mnuFileSave
        '
        Me.mnuFileSave.Image = CType(resources.GetObject("mnuFileSave.Image"), System.Drawing.Image)
        Me.mnuFileSave.Name = "mnuFileSave"
        Me.mnuFileSave.Size = New System.Drawing.Size(180, 22)
        Me.mnuFileSave.Text = "&Salva"
        '
        'mnuFileSaveAs
        '
        Me.mnuFileSaveAs.Name = "mnuFileSaveAs"
        Me.mnuFileSaveAs.Size = New System.Drawing.Size(180, 22)
        Me.mnuFileSaveAs.Text = "Sal&va con nome..."
        '
        'mnuFileBar2
        '
        Me.mnuFileBar2.Name = "mnuFileBar2"
        Me.mnuFileBar2.Size = New System.Drawing.Size(177, 6)
        '
        'MnuFileFilesRecenti
        '
        Me.MnuFileFilesRecenti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuFileFilesRecenti1, Me.MnuFileFilesRecenti2, Me.MnuFileFilesRecenti3, Me.MnuFileFilesRecenti4})
        Me.MnuFileFilesRecenti.Name = "MnuFileFilesRecenti"
        Me.MnuFileFilesRecenti.Size = New System.Drawing.Size(180, 22)
        Me.MnuFileFilesRecenti.Text = "Files recenti"
        '
        'MnuFileFilesRecenti1
        '
        Me.MnuFileFilesRecenti1.Name = "MnuFileFilesRecenti1"
        Me.MnuFileFilesRecenti1.Size = New System.Drawing.Size(113, 22)
        Me.MnuFileFilesRecenti1.Text = "(vuoto)"
        '
        'MnuFileFilesRecenti2
        '
        Me.MnuFileFilesRecenti2.Name = "MnuFileFilesRecenti2"
        Me.MnuFileFilesRecenti2.Size = New System.Drawing.Size(113, 22)
        Me.MnuFileFilesRecenti2.Text = "(vuoto)"
        '
        'MnuFileFilesRecenti3
        '
        Me.MnuFileFilesRecenti3.Name = "MnuFileFilesRecenti3"
        Me.MnuFileFilesRecenti3.Size = New System.Drawing.Size(113, 22)
        Me.MnuFileFilesRecenti3.Text = "(vuoto)"
        '
        'MnuFileFilesRecenti4
        '
        Me.MnuFileFilesRecenti4.Name = "MnuFileFilesRecenti4"
        Me.MnuFileFilesRecenti4.Size = New System.Drawing.Size(113, 22)
        Me.MnuFileFilesRecenti4.Text = "(vuoto)"
        '
        'mnuFileBar3
        '
        Me.mnuFileBar3.Name = "mnuFileBar3"
        Me.mnuFileBar3.Size = New System.Drawing.Size(177, 6)
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Image = CType(resources.GetObject("mnuFileExit.Image"), System.Drawing.Image)
        Me.mnuFileExit.Name = "mnuFileExit"
        Me.mnuFileExit.Size = New System.Drawing.Size(180, 22)
        Me.mnuFileExit.Text = "&Esci"
        '
        'MnuPreGara
        '
        Me.MnuPreGara.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuModificaGara, Me.ToolStripMenuItem3, Me.MnuCostoIscrizione, Me.MnuQuoteNoleggio, Me.MnuPercorsi, Me.MnuCategorieAccorpate, Me.MnuPreGaraPunteggio, Me.MnuPreGaraSequenzaPunti, Me.ToolStripMenuItem5, Me.MnuIscrizioni, Me.MnuPreGaraIscrizioniSocieta, Me.MnuPreGaraImporta, Me.mnuPreGaraModificheRapide, Me.MnuPreGaraStaffette, Me.mnuPreGaraGruppiGrigliaSocieta, Me.ToolStripMenuItem6, Me.MnuPreGaraAssegnaPercorsi, Me.MnuGriglie, Me.mnuPreGaraSaltaPreparazioneGriglie, Me.mnuPregaraGrigliaACaccia, Me.MnuPreGaraGrigliaGSS, Me.mnuPreGaraImportaGriglieExcel, Me.mnuVisualizzaGriglie, Me.MnuPreGaraOrdine, Me.mnuPreGaraModificaGriglieVisuale})
        Me.MnuPreGara.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuPreGara.Name = "MnuPreGara"
        Me.MnuPreGara.Size = New System.Drawing.Size(65, 20)
        Me.MnuPreGara.Text = "&Pre-Gara"
        '
        'MnuModificaGara
        '
        Me.MnuModificaGara.Name = "MnuModificaGara"
        Me.MnuModificaGara.Size = New System.Drawing.Size(228, 22)
        Me.MnuModificaGara.Text = "Informazioni Gara..."
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(225, 6)
        '
        'MnuCostoIscrizione
        '
        Me.MnuCostoIscrizione.Name = "MnuCostoIscrizione"
        Me.MnuCostoIscrizione.Size = New System.Drawing.Size(228, 22)
        Me.MnuCostoIscrizione.Text = "&Costo Iscrizione...."
        Me.MnuCostoIscrizione.Visible = False
        '
        'MnuQuoteNoleggio
        '
        Me.MnuQuoteNoleggio.Image = CType(resources.GetObject("MnuQuoteNoleggio.Image"), System.Drawing.Image)
        Me.MnuQuoteNoleggio.Name = "MnuQuoteNoleggio"
        Me.MnuQuoteNoleggio.Size = New System.Drawing.Size(228, 22)
        Me.MnuQuoteNoleggio.Text = "&Quote Noleggio..."
        '
        'MnuPercorsi
        '
        Me.MnuPercorsi.Image = CType(resources.GetObject("MnuPercorsi.Image"), System.Drawing.Image)
        Me.MnuPercorsi.Name = "MnuPercorsi"
        Me.MnuPercorsi.Size = New System.Drawing.Size(228, 22)
        Me.MnuPercorsi.Text = "&Percorsi e Categorie..."
        '
        'MnuCategorieAccorpate
        '
        Me.MnuCategorieAccorpate.Name = "MnuCategorieAccorpate"
        Me.MnuCategorieAccorpate.Size = New System.Drawing.Size(228, 22)
        Me.MnuCategorieAccorpate.Text = "Categorie Accorpate..."
        '
        'MnuPreGaraPunteggio
        '
        Me.MnuPreGaraPunteggio.Name = "MnuPreGaraPunteggio"
        Me.MnuPreGaraPunteggio.Size = New System.Drawing.Size(228, 22)
        Me.MnuPreGaraPunteggio.Text = "Punteggio..."
        '
        'MnuPreGaraSequenzaPunti
        '
        Me.MnuPreGaraSequenzaPunti.Name = "MnuPreGaraSequenzaPunti"
        Me.MnuPreGaraSequenzaPunti.Size = New System.Drawing.Size(228, 22)
        Me.MnuPreGaraSequenzaPunti.Text = "&Sequenza Punti..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(225, 6)
        '
        'MnuIscrizioni
        '
        Me.MnuIscrizioni.Image = CType(resources.GetObject("MnuIscrizioni.Image"), System.Drawing.Image)
        Me.MnuIscrizioni.Name = "MnuIscrizioni"
        Me.MnuIscrizioni.Size = New System.Drawing.Size(228, 22)
        Me.MnuIscrizioni.Text = "Concorrenti..."
        '
        'MnuPreGaraIscrizioniSocieta
        '
        Me.MnuPreGaraIscrizioniSocieta.Name = "MnuPreGaraIscrizioniSocieta"
        Me.MnuPreGaraIscrizioniSocieta.Size = New System.Drawing.Size(228, 22)
        Me.MnuPreGaraIscrizioniSocieta.Text = "Iscrizioni per società..."
        '
        'MnuPreGaraImporta
        '
        Me.MnuPreGaraImporta.Name = "MnuPreGaraImporta"
        Me.MnuPreGaraImporta.Size = New System.Drawing.Size(228, 22)
        Me.MnuPreGaraImporta.Text = "I&mporta Iscrizioni..."
        '
        'mnuPreGaraModificheRapide
        '
        Me.mnuPreGaraModificheRapide.Image = CType(resources.GetObject("mnuPreGaraModificheRapide.Image"), System.Drawing.Image)
        Me.mnuPreGaraModificheRapide.Name = "mnuPreGaraModificheRapide"
        Me.mnuPreGaraModificheRapide.Size = New System.Drawing.Size(228, 22)
        Me.mnuPreGaraModificheRapide.Text = "Modifiche Rapide..."
        '
        'MnuPreGaraStaffette
        '
        Me.MnuPreGaraStaffette.Image = CType(resources.GetObject("MnuPreGaraStaffette.Image"), System.Drawing.Image)
        Me.MnuPreGaraStaffette.Name = "MnuPreGaraStaffette"
        Me.MnuPreGaraStaffette.Size = New System.Drawing.Size(228, 22)
        Me.MnuPreGaraStaffette.Text = "Staffette / Gruppi..."
        '
        'mnuPreGaraGruppiGrigliaSocieta
        '
        Me.mnuPreGaraGruppiGrigliaSocieta.Name = "mnuPreGaraGruppiGrigliaSocieta"
        Me.mnuPreGaraGruppiGrigliaSocieta.Size = New System.Drawing.Size(228, 22)
        Me.mnuPreGaraGruppiGrigliaSocieta.Text = "Gruppi Griglia Società..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(225, 6)
        '
        'MnuPreGaraAssegnaPercorsi
        '
        Me.MnuPreGaraAssegnaPercorsi.Image = Global.Obterex.My.Resources.Resources.Percorsi
        Me.MnuPreGaraAssegnaPercorsi.Name = "MnuPreGaraAssegnaPercorsi"
        Me.MnuPreGaraAssegnaPercorsi.Size = New System.Drawing.Size(228, 22)
        Me.MnuPreGaraAssegnaPercorsi.Text = "Assegna Percorsi..."
        '
        'MnuGriglie
        '
        Me.MnuGriglie.Image = CType(resources.GetObject("MnuGriglie.Image"), System.Drawing.Image)
        Me.MnuGriglie.Name = "MnuGriglie"
        Me.MnuGriglie.Size = New System.Drawing.Size(228, 22)
        Me.MnuGriglie.Text = "&Prepara Griglie..."
        '
        'mnuPreGaraSaltaPreparazioneGriglie
        '
        Me.mnuPreGaraSaltaPreparazioneGriglie.Name = "mnuPreGaraSaltaPreparazioneGriglie"
        Me.mnuPreGaraSaltaPreparazioneGriglie.Size = New System.Drawing.Size(228, 22)
        Me.mnuPreGaraSaltaPreparazioneGriglie.Text = "Salta Preparazione Griglie"
        '
        'mnuPregaraGrigliaACaccia
        '
        Me.mnuPregaraGrigliaACaccia.Name = "mnuPregaraGrigliaACaccia"
        Me.mnuPregaraGrigliaACaccia.Size = New System.Drawing.Size(228, 22)
        Me.mnuPregaraGrigliaACaccia.Text = "Prepara Griglie a Caccia..."
        '
        'MnuPreGaraGrigliaGSS
        '
        Me.MnuPreGaraGrigliaGSS.Name = "MnuPreGaraGrigliaGSS"
        Me.MnuPreGaraGrigliaGSS.Size = New System.Drawing.Size(228, 22)
        Me.MnuPreGaraGrigliaGSS.Text = "Prepara Griglia Finale CS..."
        '
        'mnuPreGaraImportaGriglieExcel
        '
        Me.mnuPreGaraImportaGriglieExcel.Name = "mnuPreGaraImportaGriglieExcel"
        Me.mnuPreGaraImportaGriglieExcel.Size = New System.Drawing.Size(228, 22)
        Me.mnuPreGaraImportaGriglieExcel.Text = "Importa Griglie Excel..."
        '
        'mnuVisualizzaGriglie
        '
        Me.mnuVisualizzaGriglie.Name = "mnuVisualizzaGriglie"
        Me.mnuVisualizzaGriglie.Size = New System.Drawing.Size(228, 22)
        Me.mnuVisualizzaGriglie.Text = "&Visualizza - Modifica Griglie..."
        '
        'MnuPreGaraOrdine
        '
        Me.MnuPreGaraOrdine.Name = "MnuPreGaraOrdine"
        Me.MnuPreGaraOrdine.Size = New System.Drawing.Size(228, 22)
        Me.MnuPreGaraOrdine.Text = "Modifica Ordine Griglie..."
        '
        'mnuPreGaraModificaGriglieVisuale
        '
        Me.mnuPreGaraModificaGriglieVisuale.Name = "mnuPreGaraModificaGriglieVisuale"
        Me.mnuPreGaraModificaGriglieVisuale.Size = New System.Drawing.Size(228, 22)
        Me.mnuPreGaraModificaGriglieVisuale.Text = "Modifica Griglie (Visuale)..."
        '
        'MnuGara
        '
        Me.MnuGara.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuChiudiPreGara, Me.MnuGestioneSpazi, Me.MnuEliminaSpaziLiberi, Me.MnuPartenza, Me.MnuGaraBar1, Me.MnuGaraGestionePagamenti, Me.MnuGaraBar2, Me.MnuTempi, Me.MnuGaraSportident, Me.MnuClassifiche, Me.MnuChiudiGara})
        Me.MnuGara.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuGara.Name = "MnuGara"
        Me.MnuGara.Size = New System.Drawing.Size(43, 20)
        Me.MnuGara.Text = "&Gara"
        '
        'MnuChiudiPreGara
        '
        Me.MnuChiudiPreGara.Name = "MnuChiudiPreGara"
        Me.MnuChiudiPreGara.Size = New System.Drawing.Size(194, 22)
        Me.MnuChiudiPreGara.Text = "&Chiudi Pre-Gara"
        '
        'MnuGestioneSpazi
        '
        Me.MnuGestioneSpazi.Image = CType(resources.GetObject("MnuGestioneSpazi.Image"), System.Drawing.Image)
        Me.MnuGestioneSpazi.Name = "MnuGestioneSpazi"
        Me.MnuGestioneSpazi.Size = New System.Drawing.Size(194, 22)
        Me.MnuGestioneSpazi.Text = "&Gestione Spazi Liberi"
        '
        'MnuEliminaSpaziLiberi
        '
        Me.MnuEliminaSpaziLiberi.Image = CType(resources.GetObject("MnuEliminaSpaziLiberi.Image"), System.Drawing.Image)
        Me.MnuEliminaSpaziLiberi.Name = "MnuEliminaSpaziLiberi"
        Me.MnuEliminaSpaziLiberi.Size = New System.Drawing.Size(194, 22)
        Me.MnuEliminaSpaziLiberi.Text = "Elimina Spazi Liberi"
        '
        'MnuPartenza
        '
        Me.MnuPartenza.Image = CType(resources.GetObject("MnuPartenza.Image"), System.Drawing.Image)
        Me.MnuPartenza.Name = "MnuPartenza"
        Me.MnuPartenza.Size = New System.Drawing.Size(194, 22)
        Me.MnuPartenza.Text = "&Partenza"
        '
        'MnuGaraBar1
        '
        Me.MnuGaraBar1.Name = "MnuGaraBar1"
        Me.MnuGaraBar1.Size = New System.Drawing.Size(191, 6)
        '
        'MnuGaraGestionePagamenti
        '
        Me.MnuGaraGestionePagamenti.Image = CType(resources.GetObject("MnuGaraGestionePagamenti.Image"), System.Drawing.Image)
        Me.MnuGaraGestionePagamenti.Name = "MnuGaraGestionePagamenti"
        Me.MnuGaraGestionePagamenti.Size = New System.Drawing.Size(194, 22)
        Me.MnuGaraGestionePagamenti.Text = "Gestione Paga&menti"
        '
        'MnuGaraBar2
        '
        Me.MnuGaraBar2.Name = "MnuGaraBar2"
        Me.MnuGaraBar2.Size = New System.Drawing.Size(191, 6)
        '
        'MnuTempi
        '
        Me.MnuTempi.Image = CType(resources.GetObject("MnuTempi.Image"), System.Drawing.Image)
        Me.MnuTempi.Name = "MnuTempi"
        Me.MnuTempi.Size = New System.Drawing.Size(194, 22)
        Me.MnuTempi.Text = "&Inserimento Tempi"
        '
        'MnuGaraSportident
        '
        Me.MnuGaraSportident.Image = CType(resources.GetObject("MnuGaraSportident.Image"), System.Drawing.Image)
        Me.MnuGaraSportident.Name = "MnuGaraSportident"
        Me.MnuGaraSportident.Size = New System.Drawing.Size(194, 22)
        Me.MnuGaraSportident.Text = "&Controllo Punzonature"
        '
        'MnuClassifiche
        '
        Me.MnuClassifiche.Image = CType(resources.GetObject("MnuClassifiche.Image"), System.Drawing.Image)
        Me.MnuClassifiche.Name = "MnuClassifiche"
        Me.MnuClassifiche.Size = New System.Drawing.Size(194, 22)
        Me.MnuClassifiche.Text = "Cla&ssifiche"
        '
        'MnuChiudiGara
        '
        Me.MnuChiudiGara.Image = CType(resources.GetObject("MnuChiudiGara.Image"), System.Drawing.Image)
        Me.MnuChiudiGara.Name = "MnuChiudiGara"
        Me.MnuChiudiGara.Size = New System.Drawing.Size(194, 22)
        Me.MnuChiudiGara.Text = "C&hiudi Gara"
        '
        'MnuStampe
        '
        Me.MnuStampe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStampeGriglia, Me.MnuStampeSocieta, Me.MnuStampeClassifiche, Me.MnuStampeSplint, Me.mnuStampeStaffette, Me.mnuStampeTrial, Me.mnuStampeOris, Me.mnuStampeMultidays, Me.MnuStampeBar1, Me.MnuStampeSegreteria, Me.ToolStripMenuItem7, Me.MnuStampeAltre, Me.ToolStripMenuItem16, Me.mnuStampeOpzioni})
        Me.MnuStampe.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuStampe.Name = "MnuStampe"
        Me.MnuStampe.Size = New System.Drawing.Size(59, 20)
        Me.MnuStampe.Text = "&Stampe"
        '
        'MnuStampeGriglia
        '
        Me.MnuStampeGriglia.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStampeGrigliaCompleta, Me.MnuStampeGrigliaMinuti, Me.MnuStampeGrigliaPerPartenza, Me.mnuStampeGrigliaPartenzeLibere, Me.MnuStampeGrigliaTutte, Me.MnuStampeGrigliaSeleziona, Me.MnuStampeGrigliaTutteSenzaVacanti, Me.ToolStripMenuItem8, Me.MnuStampaCategorieAccorpate, Me.MnuStampaAccorpateSenzaSpaziLiberi, Me.MnuStampaCategoriaAccorpata, Me.MnuStampaAccorpateSeparatore, Me.mnuStampaListaIscritti, Me.mnuStampaListaIscrittiCategoria, Me.ToolStripMenuItem19, Me.MnuStampaGrigliaSpaziLiberi, Me.MnuStampaGrigliaSpaziLiberiX3, Me.MnuStampaGrigliaSpaziLiberiCat, Me.mnuStampeGrigliaGruppiSep, Me.mnuStampeGrigliaGruppi})
        Me.MnuStampeGriglia.Name = "MnuStampeGriglia"
        Me.MnuStampeGriglia.Size = New System.Drawing.Size(180, 22)
        Me.MnuStampeGriglia.Text = "Stampa &Griglia"
        '
        'MnuStampeGrigliaCompleta
        '
        Me.MnuStampeGrigliaCompleta.Name = "MnuStampeGrigliaCompleta"
        Me.MnuStampeGrigliaCompleta.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampeGrigliaCompleta.Text = "&Completa"
        '
        'MnuStampeGrigliaMinuti
        '
        Me.MnuStampeGrigliaMinuti.Name = "MnuStampeGrigliaMinuti"
        Me.MnuStampeGrigliaMinuti.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampeGrigliaMinuti.Text = "Per Minuti"
        '
        'MnuStampeGrigliaPerPartenza
        '
        Me.MnuStampeGrigliaPerPartenza.Name = "MnuStampeGrigliaPerPartenza"
        Me.MnuStampeGrigliaPerPartenza.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampeGrigliaPerPartenza.Text = "Per Partenza"
        '
        'mnuStampeGrigliaPartenzeLibere
        '
        Me.mnuStampeGrigliaPartenzeLibere.Name = "mnuStampeGrigliaPartenzeLibere"
        Me.mnuStampeGrigliaPartenzeLibere.Size = New System.Drawing.Size(231, 22)
        Me.mnuStampeGrigliaPartenzeLibere.Text = "Partenze Libere"
        '
        'MnuStampeGrigliaTutte
        '
        Me.MnuStampeGrigliaTutte.Name = "MnuStampeGrigliaTutte"
        Me.MnuStampeGrigliaTutte.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampeGrigliaTutte.Text = "&Tutte le Categorie"
        '
        'MnuStampeGrigliaSeleziona
        '
        Me.MnuStampeGrigliaSeleziona.Name = "MnuStampeGrigliaSeleziona"
        Me.MnuStampeGrigliaSeleziona.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampeGrigliaSeleziona.Text = "&Seleziona Categoria..."
        '
        'MnuStampeGrigliaTutteSenzaVacanti
        '
        Me.MnuStampeGrigliaTutteSenzaVacanti.Name = "MnuStampeGrigliaTutteSenzaVacanti"
        Me.MnuStampeGrigliaTutteSenzaVacanti.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampeGrigliaTutteSenzaVacanti.Text = "Categorie (Senza Spazi Liberi)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(228, 6)
        '
        'MnuStampaCategorieAccorpate
        '
        Me.MnuStampaCategorieAccorpate.Name = "MnuStampaCategorieAccorpate"
        Me.MnuStampaCategorieAccorpate.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampaCategorieAccorpate.Text = "Categorie Accorpate"
        '
        'MnuStampaAccorpateSenzaSpaziLiberi
        '
        Me.MnuStampaAccorpateSenzaSpaziLiberi.Name = "MnuStampaAccorpateSenzaSpaziLiberi"
        Me.MnuStampaAccorpateSenzaSpaziLiberi.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampaAccorpateSenzaSpaziLiberi.Text = "Accorpate (Senza Spazi Liberi)"
        '
        'MnuStampaCategoriaAccorpata
        '
        Me.MnuStampaCategoriaAccorpata.Name = "MnuStampaCategoriaAccorpata"
        Me.MnuStampaCategoriaAccorpata.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampaCategoriaAccorpata.Text = "Seleziona Cat. Accorpata..."
        '
        'MnuStampaAccorpateSeparatore
        '
        Me.MnuStampaAccorpateSeparatore.Name = "MnuStampaAccorpateSeparatore"
        Me.MnuStampaAccorpateSeparatore.Size = New System.Drawing.Size(228, 6)
        '
        'mnuStampaListaIscritti
        '
        Me.mnuStampaListaIscritti.Name = "mnuStampaListaIscritti"
        Me.mnuStampaListaIscritti.Size = New System.Drawing.Size(231, 22)
        Me.mnuStampaListaIscritti.Text = "Lista Iscritti"
        '
        'mnuStampaListaIscrittiCategoria
        '
        Me.mnuStampaListaIscrittiCategoria.Name = "mnuStampaListaIscrittiCategoria"
        Me.mnuStampaListaIscrittiCategoria.Size = New System.Drawing.Size(231, 22)
        Me.mnuStampaListaIscrittiCategoria.Text = "Lista Iscritti Categoria..."
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(228, 6)
        '
        'MnuStampaGrigliaSpaziLiberi
        '
        Me.MnuStampaGrigliaSpaziLiberi.Name = "MnuStampaGrigliaSpaziLiberi"
        Me.MnuStampaGrigliaSpaziLiberi.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampaGrigliaSpaziLiberi.Text = "Elenco Spazi Liberi"
        '
        'MnuStampaGrigliaSpaziLiberiX3
        '
        Me.MnuStampaGrigliaSpaziLiberiX3.Name = "MnuStampaGrigliaSpaziLiberiX3"
        Me.MnuStampaGrigliaSpaziLiberiX3.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampaGrigliaSpaziLiberiX3.Text = "Elenco Spazi Liberi X3"
        '
        'MnuStampaGrigliaSpaziLiberiCat
        '
        Me.MnuStampaGrigliaSpaziLiberiCat.Name = "MnuStampaGrigliaSpaziLiberiCat"
        Me.MnuStampaGrigliaSpaziLiberiCat.Size = New System.Drawing.Size(231, 22)
        Me.MnuStampaGrigliaSpaziLiberiCat.Text = "Spazi Liberi (Categoria)..."
        '
        'mnuStampeGrigliaGruppiSep
        '
        Me.mnuStampeGrigliaGruppiSep.Name = "mnuStampeGrigliaGruppiSep"
        Me.mnuStampeGrigliaGruppiSep.Size = New System.Drawing.Size(228, 6)
        '
        'mnuStampeGrigliaGruppi
        '
        Me.mnuStampeGrigliaGruppi.Name = "mnuStampeGrigliaGruppi"
        Me.mnuStampeGrigliaGruppi.Size = New System.Drawing.Size(231, 22)
        Me.mnuStampeGrigliaGruppi.Text = "Gruppi"
        '
        'MnuStampeSocieta
        '
        Me.MnuStampeSocieta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStampeSocietàTutte, Me.MnuStampeSocietaSeleziona, Me.MnuStampeSocietaSenza, Me.mnuStampeSocietaListaIscritti, Me.MnuStampeSocietaElenco, Me.ToolStripMenuItem24, Me.mnuStampaSocietaPosizioniTutte, Me.mnuStampaSocietaPosizioniSel, Me.ToolStripMenuItem2, Me.MnuStampeRicevute})
        Me.MnuStampeSocieta.Name = "MnuStampeSocieta"
        Me.MnuStampeSocieta.Size = New System.Drawing.Size(180, 22)
        Me.MnuStampeSocieta.Text = "Stampe &Società"
        '
        'MnuStampeSocietàTutte
        '
        Me.MnuStampeSocietàTutte.Name = "MnuStampeSocietàTutte"
        Me.MnuStampeSocietàTutte.Size = New System.Drawing.Size(213, 22)
        Me.MnuStampeSocietàTutte.Text = "&Tutte"
        '
        'MnuStampeSocietaSeleziona
        '
        Me.MnuStampeSocietaSeleziona.Name = "MnuStampeSocietaSeleziona"
        Me.MnuStampeSocietaSeleziona.Size = New System.Drawing.Size(213, 22)
        Me.MnuStampeSocietaSeleziona.Text = "&Seleziona..."
        '
        'MnuStampeSocietaSenza
        '
        Me.MnuStampeSocietaSenza.Name = "MnuStampeSocietaSenza"
        Me.MnuStampeSocietaSenza.Size = New System.Drawing.Size(213, 22)
        Me.MnuStampeSocietaSenza.Text = "Tutte (Senza Spazi Liberi)"
        '
        'mnuStampeSocietaListaIscritti
        '
        Me.mnuStampeSocietaListaIscritti.Name = "mnuStampeSocietaListaIscritti"
        Me.mnuStampeSocietaListaIscritti.Size = New System.Drawing.Size(213, 22)
        Me.mnuStampeSocietaListaIscritti.Text = "Lista Iscritti"
        '
        'MnuStampeSocietaElenco
        '
        Me.MnuStampeSocietaElenco.Name = "MnuStampeSocietaElenco"
        Me.MnuStampeSocietaElenco.Size = New System.Drawing.Size(213, 22)
        Me.MnuStampeSocietaElenco.Text = "&Elenco Società"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(210, 6)
        '
        'mnuStampaSocietaPosizioniTutte
        '
        Me.mnuStampaSocietaPosizioniTutte.Name = "mnuStampaSocietaPosizioniTutte"
        Me.mnuStampaSocietaPosizioniTutte.Size = New System.Drawing.Size(213, 22)
        Me.mnuStampaSocietaPosizioniTutte.Text = "Posizioni (Tutte le Società)"
        '
        'mnuStampaSocietaPosizioniSel
        '
        Me.mnuStampaSocietaPosizioniSel.Name = "mnuStampaSocietaPosizioniSel"
        Me.mnuStampaSocietaPosizioniSel.Size = New System.Drawing.Size(213, 22)
        Me.mnuStampaSocietaPosizioniSel.Text = "Posizioni Società..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(210, 6)
        '
        'MnuStampeRicevute
        '
        Me.MnuStampeRicevute.Name = "MnuStampeRicevute"
        Me.MnuStampeRicevute.Size = New System.Drawing.Size(213, 22)
        Me.MnuStampeRicevute.Text = "Ricevute"
        '
        'MnuStampeClassifiche
        '
        Me.MnuStampeClassifiche.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStampeClassificheTutte, Me.MnuStampeClassificheSoloModificate, Me.MnuStampeClassifichePodio, Me.mnuStampaClassificaGruppo, Me.MnuStampeClassificheSeleziona, Me.MnuStampeClassificheBar1, Me.MnuStampaClassificheTutteAccorpate, Me.MnuStampaClassificheAccorpata, Me.MnuClassificheAccorpateSeparatore, Me.MnuStampeClassificheSocieta, Me.MnuStampeClassificheGSSNaz, Me.MnuStampeClassificheGSSReg, Me.mnuStampeScoreTeam, Me.MnuStampeClassificheSeparator3, Me.mnuStampaClassificaPerPercorso, Me.mnuStampaClassificaPercorsoSelezione, Me.mnuStampaPodioPercorsi, Me.MnuStampeClassificheSeparator5, Me.MnuStampeSottoClassifiche, Me.mnuClassificaArgeAlp, Me.mnuStampaPuntiRadio, Me.mnuStampeClassificheISF, Me.mnuStampeTrofeoDelleRegioni, Me.mnuStampeClassificheKnockout})
        Me.MnuStampeClassifiche.Name = "MnuStampeClassifiche"
        Me.MnuStampeClassifiche.Size = New System.Drawing.Size(180, 22)
        Me.MnuStampeClassifiche.Text = "Stampe &Classifiche"
        '
        'MnuStampeClassificheTutte
        '
        Me.MnuStampeClassificheTutte.Name = "MnuStampeClassificheTutte"
        Me.MnuStampeClassificheTutte.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampeClassificheTutte.Text = "&Tutte"
        '
        'MnuStampeClassificheSoloModificate
        '
        Me.MnuStampeClassificheSoloModificate.Name = "MnuStampeClassificheSoloModificate"
        Me.MnuStampeClassificheSoloModificate.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampeClassificheSoloModificate.Text = "Solo Modificate"
        '
        'MnuStampeClassifichePodio
        '
        Me.MnuStampeClassifichePodio.Name = "MnuStampeClassifichePodio"
        Me.MnuStampeClassifichePodio.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampeClassifichePodio.Text = "&Podio"
        '
        'mnuStampaClassificaGruppo
        '
        Me.mnuStampaClassificaGruppo.Name = "mnuStampaClassificaGruppo"
        Me.mnuStampaClassificaGruppo.Size = New System.Drawing.Size(238, 22)
        Me.mnuStampaClassificaGruppo.Text = "Gruppo"
        '
        'MnuStampeClassificheSeleziona
        '
        Me.MnuStampeClassificheSeleziona.Name = "MnuStampeClassificheSeleziona"
        Me.MnuStampeClassificheSeleziona.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampeClassificheSeleziona.Text = "&Seleziona Categoria..."
        '
        'MnuStampeClassificheBar1
        '
        Me.MnuStampeClassificheBar1.Name = "MnuStampeClassificheBar1"
        Me.MnuStampeClassificheBar1.Size = New System.Drawing.Size(235, 6)
        '
        'MnuStampaClassificheTutteAccorpate
        '
        Me.MnuStampaClassificheTutteAccorpate.Name = "MnuStampaClassificheTutteAccorpate"
        Me.MnuStampaClassificheTutteAccorpate.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampaClassificheTutteAccorpate.Text = "Tutte Accorpate"
        '
        'MnuStampaClassificheAccorpata
        '
        Me.MnuStampaClassificheAccorpata.Name = "MnuStampaClassificheAccorpata"
        Me.MnuStampaClassificheAccorpata.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampaClassificheAccorpata.Text = "Seleziona Accorpata..."
        '
        'MnuClassificheAccorpateSeparatore
        '
        Me.MnuClassificheAccorpateSeparatore.Name = "MnuClassificheAccorpateSeparatore"
        Me.MnuClassificheAccorpateSeparatore.Size = New System.Drawing.Size(235, 6)
        '
        'MnuStampeClassificheSocieta
        '
        Me.MnuStampeClassificheSocieta.Name = "MnuStampeClassificheSocieta"
        Me.MnuStampeClassificheSocieta.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampeClassificheSocieta.Text = "Società"
        '
        'MnuStampeClassificheGSSNaz
        '
        Me.MnuStampeClassificheGSSNaz.Name = "MnuStampeClassificheGSSNaz"
        Me.MnuStampeClassificheGSSNaz.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampeClassificheGSSNaz.Text = "Società (CS Gruppi Automatici)"
        '
        'MnuStampeClassificheGSSReg
        '
        Me.MnuStampeClassificheGSSReg.Name = "MnuStampeClassificheGSSReg"
        Me.MnuStampeClassificheGSSReg.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampeClassificheGSSReg.Text = "Società (CS Gruppi Manuali)"
        '
        'mnuStampeScoreTeam
        '
        Me.mnuStampeScoreTeam.Name = "mnuStampeScoreTeam"
        Me.mnuStampeScoreTeam.Size = New System.Drawing.Size(238, 22)
        Me.mnuStampeScoreTeam.Text = "Score Team"
        '
        'MnuStampeClassificheSeparator3
        '
        Me.MnuStampeClassificheSeparator3.Name = "MnuStampeClassificheSeparator3"
        Me.MnuStampeClassificheSeparator3.Size = New System.Drawing.Size(235, 6)
        '
        'mnuStampaClassificaPerPercorso
        '
        Me.mnuStampaClassificaPerPercorso.Name = "mnuStampaClassificaPerPercorso"
        Me.mnuStampaClassificaPerPercorso.Size = New System.Drawing.Size(238, 22)
        Me.mnuStampaClassificaPerPercorso.Text = "Per Percorso"
        '
        'mnuStampaClassificaPercorsoSelezione
        '
        Me.mnuStampaClassificaPercorsoSelezione.Name = "mnuStampaClassificaPercorsoSelezione"
        Me.mnuStampaClassificaPercorsoSelezione.Size = New System.Drawing.Size(238, 22)
        Me.mnuStampaClassificaPercorsoSelezione.Text = "Seleziona Percorso..."
        '
        'mnuStampaPodioPercorsi
        '
        Me.mnuStampaPodioPercorsi.Name = "mnuStampaPodioPercorsi"
        Me.mnuStampaPodioPercorsi.Size = New System.Drawing.Size(238, 22)
        Me.mnuStampaPodioPercorsi.Text = "Podio Percorsi"
        '
        'MnuStampeClassificheSeparator5
        '
        Me.MnuStampeClassificheSeparator5.Name = "MnuStampeClassificheSeparator5"
        Me.MnuStampeClassificheSeparator5.Size = New System.Drawing.Size(235, 6)
        '
        'MnuStampeSottoClassifiche
        '
        Me.MnuStampeSottoClassifiche.Name = "MnuStampeSottoClassifiche"
        Me.MnuStampeSottoClassifiche.Size = New System.Drawing.Size(238, 22)
        Me.MnuStampeSottoClassifiche.Text = "Sotto Classifiche..."
        '
        'mnuClassificaArgeAlp
        '
        Me.mnuClassificaArgeAlp.Name = "mnuClassificaArgeAlp"
        Me.mnuClassificaArgeAlp.Size = New System.Drawing.Size(238, 22)
        Me.mnuClassificaArgeAlp.Text = "ArgeAlp..."
        '
        'mnuStampaPuntiRadio
        '
        Me.mnuStampaPuntiRadio.Name = "mnuStampaPuntiRadio"
        Me.mnuStampaPuntiRadio.Size = New System.Drawing.Size(238, 22)
        Me.mnuStampaPuntiRadio.Text = "Punti Radio...."
        '
        'mnuStampeClassificheISF
        '
        Me.mnuStampeClassificheISF.Name = "mnuStampeClassificheISF"
        Me.mnuStampeClassificheISF.Size = New System.Drawing.Size(238, 22)
        Me.mnuStampeClassificheISF.Text = "ISF..."
        '
        'mnuStampeTrofeoDelleRegioni
        '
        Me.mnuStampeTrofeoDelleRegioni.Name = "mnuStampeTrofeoDelleRegioni"
        Me.mnuStampeTrofeoDelleRegioni.Size = New System.Drawing.Size(238, 22)
        Me.mnuStampeTrofeoDelleRegioni.Text = "Trofeo Delle Regioni..."
        '
        'mnuStampeClassificheKnockout
        '
        Me.mnuStampeClassificheKnockout.Name = "mnuStampeClassificheKnockout"
        Me.mnuStampeClassificheKnockout.Size = New System.Drawing.Size(238, 22)
        Me.mnuStampeClassificheKnockout.Text = "Knockout..."
        '
        'MnuStampeSplint
        '
        Me.MnuStampeSplint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStampeSplintTutte, Me.MnuStampeSplintCategoria, Me.ToolStripMenuItem23, Me.mnuStampaSplitTutteLeSocieta, Me.mnuStampaSplitSelezionaSocieta, Me.ToolStripMenuItem29, Me.mnuStampaStimaErrori, Me.mnuStampaStimaErroriCat})
        Me.MnuStampeSplint.Name = "MnuStampeSplint"
        Me.MnuStampeSplint.Size = New System.Drawing.Size(180, 22)
        Me.MnuStampeSplint.Text = "Stampe Split"
        '
        'MnuStampeSplintTutte
        '
        Me.MnuStampeSplintTutte.Name = "MnuStampeSplintTutte"
        Me.MnuStampeSplintTutte.Size = New System.Drawing.Size(206, 22)
        Me.MnuStampeSplintTutte.Text = "Tutte categorie"
        '
        'MnuStampeSplintCategoria
        '
        Me.MnuStampeSplintCategoria.Name = "MnuStampeSplintCategoria"
        Me.MnuStampeSplintCategoria.Size = New System.Drawing.Size(206, 22)
        Me.MnuStampeSplintCategoria.Text = "Seleziona Categoria..."
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(203, 6)
        '
        'mnuStampaSplitTutteLeSocieta
        '
        Me.mnuStampaSplitTutteLeSocieta.Name = "mnuStampaSplitTutteLeSocieta"
        Me.mnuStampaSplitTutteLeSocieta.Size = New System.Drawing.Size(206, 22)
        Me.mnuStampaSplitTutteLeSocieta.Text = "Tutte le società"
        '
        'mnuStampaSplitSelezionaSocieta
        '
        Me.mnuStampaSplitSelezionaSocieta.Name = "mnuStampaSplitSelezionaSocieta"
        Me.mnuStampaSplitSelezionaSocieta.Size = New System.Drawing.Size(206, 22)
        Me.mnuStampaSplitSelezionaSocieta.Text = "Seleziona Società..."
        '
        'ToolStripMenuItem29
        '
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        Me.ToolStripMenuItem29.Size = New System.Drawing.Size(203, 6)
        '
        'mnuStampaStimaErrori
        '
        Me.mnuStampaStimaErrori.Name = "mnuStampaStimaErrori"
        Me.mnuStampaStimaErrori.Size = New System.Drawing.Size(206, 22)
        Me.mnuStampaStimaErrori.Text = "Stima Errori"
        '
        'mnuStampaStimaErroriCat
        '
        Me.mnuStampaStimaErroriCat.Name = "mnuStampaStimaErroriCat"
        Me.mnuStampaStimaErroriCat.Size = New System.Drawing.Size(206, 22)
        Me.mnuStampaStimaErroriCat.Text = "Stima Errori (Categoria)..."
        '
        'mnuStampeStaffette
        '
        Me.mnuStampeStaffette.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStampeStaffetteGriglia, Me.mnuStampeStaffetteGrigliaCategoria, Me.MnuStampaStaffetteGrigliaPerFrazioni, Me.mnuStampeStaffetteGrigliaFrazionista, Me.ToolStripMenuItem13, Me.MnuStampeStaffetteSocieta, Me.MnuStampeStaffetteSocietaSelezione, Me.mnuStampeStaffetteSeparatore2, Me.mnuStampeStaffetteClassifiche, Me.mnuStampeStaffetteClassificheParziali, Me.mnuStampeStaffetteClassificaCategoria})
        Me.mnuStampeStaffette.Name = "mnuStampeStaffette"
        Me.mnuStampeStaffette.Size = New System.Drawing.Size(180, 22)
        Me.mnuStampeStaffette.Text = "Stampe Staffette"
        '
        'mnuStampeStaffetteGriglia
        '
        Me.mnuStampeStaffetteGriglia.Name = "mnuStampeStaffetteGriglia"
        Me.mnuStampeStaffetteGriglia.Size = New System.Drawing.Size(247, 22)
        Me.mnuStampeStaffetteGriglia.Text = "Griglia"
        '
        'mnuStampeStaffetteGrigliaCategoria
        '
        Me.mnuStampeStaffetteGrigliaCategoria.Name = "mnuStampeStaffetteGrigliaCategoria"
        Me.mnuStampeStaffetteGrigliaCategoria.Size = New System.Drawing.Size(247, 22)
        Me.mnuStampeStaffetteGrigliaCategoria.Text = "Griglia Categoria..."
        '
        'MnuStampaStaffetteGrigliaPerFrazioni
        '
        Me.MnuStampaStaffetteGrigliaPerFrazioni.Name = "MnuStampaStaffetteGrigliaPerFrazioni"
        Me.MnuStampaStaffetteGrigliaPerFrazioni.Size = New System.Drawing.Size(247, 22)
        Me.MnuStampaStaffetteGrigliaPerFrazioni.Text = "Griglia per Frazioni...."
        '
        'mnuStampeStaffetteGrigliaFrazionista
        '
        Me.mnuStampeStaffetteGrigliaFrazionista.Name = "mnuStampeStaffetteGrigliaFrazionista"
        Me.mnuStampeStaffetteGrigliaFrazionista.Size = New System.Drawing.Size(247, 22)
        Me.mnuStampeStaffetteGrigliaFrazionista.Text = "Griglia per Minuti (1° Frazionista)"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(244, 6)
        '
        'MnuStampeStaffetteSocieta
        '
        Me.MnuStampeStaffetteSocieta.Name = "MnuStampeStaffetteSocieta"
        Me.MnuStampeStaffetteSocieta.Size = New System.Drawing.Size(247, 22)
        Me.MnuStampeStaffetteSocieta.Text = "Staffette Società"
        '
        'MnuStampeStaffetteSocietaSelezione
        '
        Me.MnuStampeStaffetteSocietaSelezione.Name = "MnuStampeStaffetteSocietaSelezione"
        Me.MnuStampeStaffetteSocietaSelezione.Size = New System.Drawing.Size(247, 22)
        Me.MnuStampeStaffetteSocietaSelezione.Text = "Staffette Società (Selezione)..."
        '
        'mnuStampeStaffetteSeparatore2
        '
        Me.mnuStampeStaffetteSeparatore2.Name = "mnuStampeStaffetteSeparatore2"
        Me.mnuStampeStaffetteSeparatore2.Size = New System.Drawing.Size(244, 6)
        '
        'mnuStampeStaffetteClassifiche
        '
        Me.mnuStampeStaffetteClassifiche.Name = "mnuStampeStaffetteClassifiche"
        Me.mnuStampeStaffetteClassifiche.Size = New System.Drawing.Size(247, 22)
        Me.mnuStampeStaffetteClassifiche.Text = "Classifiche"
        '
        'mnuStampeStaffetteClassificheParziali
        '
        Me.mnuStampeStaffetteClassificheParziali.Name = "mnuStampeStaffetteClassificheParziali"
        Me.mnuStampeStaffetteClassificheParziali.Size = New System.Drawing.Size(247, 22)
        Me.mnuStampeStaffetteClassificheParziali.Text = "Classifiche Parziali..."
        '
        'mnuStampeStaffetteClassificaCategoria
        '
        Me.mnuStampeStaffetteClassificaCategoria.Name = "mnuStampeStaffetteClassificaCategoria"
        Me.mnuStampeStaffetteClassificaCategoria.Size = New System.Drawing.Size(247, 22)
        Me.mnuStampeStaffetteClassificaCategoria.Text = "Classifica Categoria..."
        '
        'mnuStampeTrial
        '
        Me.mnuStampeTrial.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStampeTrailCartellino, Me.mnuStampeTrailCartellinoRisposte, Me.mnuStampeTrailCartellinoGSS, Me.mnuStampeTrailCartellinoGSSVuoto, Me.ToolStripMenuItem41, Me.mnuStampeTrailClassifiche, Me.mnuStampeTrailClassificaCategoria, Me.mnuStampeTrailClassificheAccorpate, Me.mnuStampeTrailPodio, Me.mnuStampeTrailClassificheStaffette, Me.mnuStampeTrailClassificheStaffetteCategorie, Me.ToolStripMenuItem42, Me.mnuStampeTrailClassificheEstesa, Me.mnuStampeTrailClassificheCategoriaEstesa, Me.mnuStampeTrailClassificaEstesaAccorpate, Me.mnuStampeTrailClassificheStaffetteEstesa, Me.mnuStampeTrailClassificheStaffetteEstesaCategoria, Me.mnuStampeTrailClassificheStaffetteEstesaAccorpate, Me.mnuStampeTrailClassificaGSS})
        Me.mnuStampeTrial.Name = "mnuStampeTrial"
        Me.mnuStampeTrial.Size = New System.Drawing.Size(180, 22)
        Me.mnuStampeTrial.Text = "Stampe Trail-O"
        '
        'mnuStampeTrailCartellino
        '
        Me.mnuStampeTrailCartellino.Name = "mnuStampeTrailCartellino"
        Me.mnuStampeTrailCartellino.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailCartellino.Text = "C&artellino..."
        '
        'mnuStampeTrailCartellinoRisposte
        '
        Me.mnuStampeTrailCartellinoRisposte.Name = "mnuStampeTrailCartellinoRisposte"
        Me.mnuStampeTrailCartellinoRisposte.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailCartellinoRisposte.Text = "Cartellino (Con Risposte Ammesse)..."
        '
        'mnuStampeTrailCartellinoGSS
        '
        Me.mnuStampeTrailCartellinoGSS.Name = "mnuStampeTrailCartellinoGSS"
        Me.mnuStampeTrailCartellinoGSS.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailCartellinoGSS.Text = "Cartellino GSS..."
        '
        'mnuStampeTrailCartellinoGSSVuoto
        '
        Me.mnuStampeTrailCartellinoGSSVuoto.Name = "mnuStampeTrailCartellinoGSSVuoto"
        Me.mnuStampeTrailCartellinoGSSVuoto.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailCartellinoGSSVuoto.Text = "Cartellino GSS (Vuoto)"
        '
        'ToolStripMenuItem41
        '
        Me.ToolStripMenuItem41.Name = "ToolStripMenuItem41"
        Me.ToolStripMenuItem41.Size = New System.Drawing.Size(276, 6)
        '
        'mnuStampeTrailClassifiche
        '
        Me.mnuStampeTrailClassifiche.Name = "mnuStampeTrailClassifiche"
        Me.mnuStampeTrailClassifiche.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassifiche.Text = "Classifiche"
        '
        'mnuStampeTrailClassificaCategoria
        '
        Me.mnuStampeTrailClassificaCategoria.Name = "mnuStampeTrailClassificaCategoria"
        Me.mnuStampeTrailClassificaCategoria.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificaCategoria.Text = "Classifica Categoria..."
        '
        'mnuStampeTrailClassificheAccorpate
        '
        Me.mnuStampeTrailClassificheAccorpate.Name = "mnuStampeTrailClassificheAccorpate"
        Me.mnuStampeTrailClassificheAccorpate.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificheAccorpate.Text = "Classifiche (Accorpate)"
        '
        'mnuStampeTrailPodio
        '
        Me.mnuStampeTrailPodio.Name = "mnuStampeTrailPodio"
        Me.mnuStampeTrailPodio.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailPodio.Text = "Podio"
        '
        'mnuStampeTrailClassificheStaffette
        '
        Me.mnuStampeTrailClassificheStaffette.Name = "mnuStampeTrailClassificheStaffette"
        Me.mnuStampeTrailClassificheStaffette.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificheStaffette.Text = "Classifiche Staffette"
        '
        'mnuStampeTrailClassificheStaffetteCategorie
        '
        Me.mnuStampeTrailClassificheStaffetteCategorie.Name = "mnuStampeTrailClassificheStaffetteCategorie"
        Me.mnuStampeTrailClassificheStaffetteCategorie.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificheStaffetteCategorie.Text = "Classifiche Staffette (Categoria)..."
        '
        'ToolStripMenuItem42
        '
        Me.ToolStripMenuItem42.Name = "ToolStripMenuItem42"
        Me.ToolStripMenuItem42.Size = New System.Drawing.Size(276, 6)
        '
        'mnuStampeTrailClassificheEstesa
        '
        Me.mnuStampeTrailClassificheEstesa.Name = "mnuStampeTrailClassificheEstesa"
        Me.mnuStampeTrailClassificheEstesa.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificheEstesa.Text = "Classifica estesa"
        '
        'mnuStampeTrailClassificheCategoriaEstesa
        '
        Me.mnuStampeTrailClassificheCategoriaEstesa.Name = "mnuStampeTrailClassificheCategoriaEstesa"
        Me.mnuStampeTrailClassificheCategoriaEstesa.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificheCategoriaEstesa.Text = "Classifica estesa (Categoria)..."
        '
        'mnuStampeTrailClassificaEstesaAccorpate
        '
        Me.mnuStampeTrailClassificaEstesaAccorpate.Name = "mnuStampeTrailClassificaEstesaAccorpate"
        Me.mnuStampeTrailClassificaEstesaAccorpate.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificaEstesaAccorpate.Text = "Classifica estesa (Accorpate)"
        '
        'mnuStampeTrailClassificheStaffetteEstesa
        '
        Me.mnuStampeTrailClassificheStaffetteEstesa.Name = "mnuStampeTrailClassificheStaffetteEstesa"
        Me.mnuStampeTrailClassificheStaffetteEstesa.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificheStaffetteEstesa.Text = "Classifica estesa Staffette"
        '
        'mnuStampeTrailClassificheStaffetteEstesaCategoria
        '
        Me.mnuStampeTrailClassificheStaffetteEstesaCategoria.Name = "mnuStampeTrailClassificheStaffetteEstesaCategoria"
        Me.mnuStampeTrailClassificheStaffetteEstesaCategoria.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificheStaffetteEstesaCategoria.Text = "Classifica estesa Staffette (Categoria)...."
        '
        'mnuStampeTrailClassificheStaffetteEstesaAccorpate
        '
        Me.mnuStampeTrailClassificheStaffetteEstesaAccorpate.Name = "mnuStampeTrailClassificheStaffetteEstesaAccorpate"
        Me.mnuStampeTrailClassificheStaffetteEstesaAccorpate.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificheStaffetteEstesaAccorpate.Text = "Classifica estesa Staffette (Accorpate)"
        '
        'mnuStampeTrailClassificaGSS
        '
        Me.mnuStampeTrailClassificaGSS.Name = "mnuStampeTrailClassificaGSS"
        Me.mnuStampeTrailClassificaGSS.Size = New System.Drawing.Size(279, 22)
        Me.mnuStampeTrailClassificaGSS.Text = "Classifica Rappresentative (GSS)"
        '
        'mnuStampeOris
        '
        Me.mnuStampeOris.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStampeOrisEntryLists, Me.mnuStampeOrisStartLists, Me.mnuStampeOrisResults, Me.ToolStripMenuItem43, Me.mnuStampeOrisOpzioni, Me.mnuStampeOrisPersonalizzazione})
        Me.mnuStampeOris.Name = "mnuStampeOris"
        Me.mnuStampeOris.Size = New System.Drawing.Size(180, 22)
        Me.mnuStampeOris.Text = "Stampe ORIS"
        '
        'mnuStampeOrisEntryLists
        '
        Me.mnuStampeOrisEntryLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStampeOrisEntryListByNOC, Me.mnuStampeOrisEntryListByClass, Me.mnuStampeOrisEntryListWithPhoto})
        Me.mnuStampeOrisEntryLists.Name = "mnuStampeOrisEntryLists"
        Me.mnuStampeOrisEntryLists.Size = New System.Drawing.Size(166, 22)
        Me.mnuStampeOrisEntryLists.Text = "Entry Lists"
        '
        'mnuStampeOrisEntryListByNOC
        '
        Me.mnuStampeOrisEntryListByNOC.Name = "mnuStampeOrisEntryListByNOC"
        Me.mnuStampeOrisEntryListByNOC.Size = New System.Drawing.Size(183, 22)
        Me.mnuStampeOrisEntryListByNOC.Text = "Entry List by NOC"
        '
        'mnuStampeOrisEntryListByClass
        '
        Me.mnuStampeOrisEntryListByClass.Name = "mnuStampeOrisEntryListByClass"
        Me.mnuStampeOrisEntryListByClass.Size = New System.Drawing.Size(183, 22)
        Me.mnuStampeOrisEntryListByClass.Text = "Entry List by Class"
        '
        'mnuStampeOrisEntryListWithPhoto
        '
        Me.mnuStampeOrisEntryListWithPhoto.Name = "mnuStampeOrisEntryListWithPhoto"
        Me.mnuStampeOrisEntryListWithPhoto.Size = New System.Drawing.Size(183, 22)
        Me.mnuStampeOrisEntryListWithPhoto.Text = "Entry List with photo"
        '
        'mnuStampeOrisStartLists
        '
        Me.mnuStampeOrisStartLists.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStampeOrisStartListByNOC, Me.mnuStampeOrisStartListByClass, Me.mnuStampeOrisStartListByClassUniversiadi, Me.mnuStampeOrisStartListRelay, Me.mnuStampeOrisStartListOrder, Me.mnuStampeOrisStartListWithPhoto, Me.mnuStampeOrisStartListSignVersion})
        Me.mnuStampeOrisStartLists.Name = "mnuStampeOrisStartLists"
        Me.mnuStampeOrisStartLists.Size = New System.Drawing.Size(166, 22)
        Me.mnuStampeOrisStartLists.Text = "Start Lists"
        '
        'mnuStampeOrisStartListByNOC
        '
        Me.mnuStampeOrisStartListByNOC.Name = "mnuStampeOrisStartListByNOC"
        Me.mnuStampeOrisStartListByNOC.Size = New System.Drawing.Size(226, 22)
        Me.mnuStampeOrisStartListByNOC.Text = "Start List by NOC"
        '
        'mnuStampeOrisStartListByClass
        '
        Me.mnuStampeOrisStartListByClass.Name = "mnuStampeOrisStartListByClass"
        Me.mnuStampeOrisStartListByClass.Size = New System.Drawing.Size(226, 22)
        Me.mnuStampeOrisStartListByClass.Text = "Start List by Class"
        '
        'mnuStampeOrisStartListByClassUniversiadi
        '
        Me.mnuStampeOrisStartListByClassUniversiadi.Name = "mnuStampeOrisStartListByClassUniversiadi"
        Me.mnuStampeOrisStartListByClassUniversiadi.Size = New System.Drawing.Size(226, 22)
        Me.mnuStampeOrisStartListByClassUniversiadi.Text = "Start List by Class Universiadi"
        '
        'mnuStampeOrisStartListRelay
        '
        Me.mnuStampeOrisStartListRelay.Name = "mnuStampeOrisStartListRelay"
        Me.mnuStampeOrisStartListRelay.Size = New System.Drawing.Size(226, 22)
        Me.mnuStampeOrisStartListRelay.Text = "Start List Relay "
        '
        'mnuStampeOrisStartListOrder
        '
        Me.mnuStampeOrisStartListOrder.Name = "mnuStampeOrisStartListOrder"
        Me.mnuStampeOrisStartListOrder.Size = New System.Drawing.Size(226, 22)
        Me.mnuStampeOrisStartListOrder.Text = "Start List Order"
        '
        'mnuStampeOrisStartListWithPhoto
        '
        Me.mnuStampeOrisStartListWithPhoto.Name = "mnuStampeOrisStartListWithPhoto"
        Me.mnuStampeOrisStartListWithPhoto.Size = New System.Drawing.Size(226, 22)
        Me.mnuStampeOrisStartListWithPhoto.Text = "Start List with photo"
        '
        'mnuStampeOrisStartListSignVersion
        '
        Me.mnuStampeOrisStartListSignVersion.Name = "mnuStampeOrisStartListSignVersion"
        Me.mnuStampeOrisStartListSignVersion.Size = New System.Drawing.Size(226, 22)
        Me.mnuStampeOrisStartListSignVersion.Text = "Start List (Signature)"
        '
        'mnuStampeOrisResults
        '
        Me.mnuStampeOrisResults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStampeOrisResult, Me.mnuStampeOrisResultPursuit, Me.ToolStripMenuItem40, Me.mnuStampeOrisResultRelayPartial, Me.mnuStampeOrisResultRelay, Me.mnuStampeOrisResultRelaySimple, Me.mnuStampeOrisResultRelayOnlyFirst, Me.mnuStampeOrisResultRelayOnlyFirstSimple, Me.ToolStripMenuItem46, Me.mnuStampeOrisResultKnockout, Me.ToolStripMenuItem47, Me.mnuStampeOrisSplitTime, Me.mnuStampeOrisSplitRelay})
        Me.mnuStampeOrisResults.Name = "mnuStampeOrisResults"
        Me.mnuStampeOrisResults.Size = New System.Drawing.Size(166, 22)
        Me.mnuStampeOrisResults.Text = "Results"
        '
        'mnuStampeOrisResult
        '
        Me.mnuStampeOrisResult.Name = "mnuStampeOrisResult"
        Me.mnuStampeOrisResult.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisResult.Text = "Result"
        '
        'mnuStampeOrisResultPursuit
        '
        Me.mnuStampeOrisResultPursuit.Name = "mnuStampeOrisResultPursuit"
        Me.mnuStampeOrisResultPursuit.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisResultPursuit.Text = "Result (Pursuit)"
        '
        'ToolStripMenuItem40
        '
        Me.ToolStripMenuItem40.Name = "ToolStripMenuItem40"
        Me.ToolStripMenuItem40.Size = New System.Drawing.Size(315, 6)
        '
        'mnuStampeOrisResultRelayPartial
        '
        Me.mnuStampeOrisResultRelayPartial.Name = "mnuStampeOrisResultRelayPartial"
        Me.mnuStampeOrisResultRelayPartial.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisResultRelayPartial.Text = "Result Relay (Partial)"
        '
        'mnuStampeOrisResultRelay
        '
        Me.mnuStampeOrisResultRelay.Name = "mnuStampeOrisResultRelay"
        Me.mnuStampeOrisResultRelay.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisResultRelay.Text = "Result Relay"
        '
        'mnuStampeOrisResultRelaySimple
        '
        Me.mnuStampeOrisResultRelaySimple.Name = "mnuStampeOrisResultRelaySimple"
        Me.mnuStampeOrisResultRelaySimple.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisResultRelaySimple.Text = "Result Relay (Simple)"
        '
        'mnuStampeOrisResultRelayOnlyFirst
        '
        Me.mnuStampeOrisResultRelayOnlyFirst.Name = "mnuStampeOrisResultRelayOnlyFirst"
        Me.mnuStampeOrisResultRelayOnlyFirst.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisResultRelayOnlyFirst.Text = "Result Relay (only first team for NOC)"
        '
        'mnuStampeOrisResultRelayOnlyFirstSimple
        '
        Me.mnuStampeOrisResultRelayOnlyFirstSimple.Name = "mnuStampeOrisResultRelayOnlyFirstSimple"
        Me.mnuStampeOrisResultRelayOnlyFirstSimple.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisResultRelayOnlyFirstSimple.Text = "Result Relay (only first team for NOC) (Simple)"
        '
        'ToolStripMenuItem46
        '
        Me.ToolStripMenuItem46.Name = "ToolStripMenuItem46"
        Me.ToolStripMenuItem46.Size = New System.Drawing.Size(315, 6)
        '
        'mnuStampeOrisResultKnockout
        '
        Me.mnuStampeOrisResultKnockout.Name = "mnuStampeOrisResultKnockout"
        Me.mnuStampeOrisResultKnockout.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisResultKnockout.Text = "Result Knockout"
        '
        'ToolStripMenuItem47
        '
        Me.ToolStripMenuItem47.Name = "ToolStripMenuItem47"
        Me.ToolStripMenuItem47.Size = New System.Drawing.Size(315, 6)
        '
        'mnuStampeOrisSplitTime
        '
        Me.mnuStampeOrisSplitTime.Name = "mnuStampeOrisSplitTime"
        Me.mnuStampeOrisSplitTime.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisSplitTime.Text = "Split Time"
        '
        'mnuStampeOrisSplitRelay
        '
        Me.mnuStampeOrisSplitRelay.Name = "mnuStampeOrisSplitRelay"
        Me.mnuStampeOrisSplitRelay.Size = New System.Drawing.Size(318, 22)
        Me.mnuStampeOrisSplitRelay.Text = "Split Time (Relay)"
        '
        'ToolStripMenuItem43
        '
        Me.ToolStripMenuItem43.Name = "ToolStripMenuItem43"
        Me.ToolStripMenuItem43.Size = New System.Drawing.Size(163, 6)
        '
        'mnuStampeOrisOpzioni
        '
        Me.mnuStampeOrisOpzioni.Name = "mnuStampeOrisOpzioni"
        Me.mnuStampeOrisOpzioni.Size = New System.Drawing.Size(166, 22)
        Me.mnuStampeOrisOpzioni.Text = "Opzioni"
        '
        'mnuStampeOrisPersonalizzazione
        '
        Me.mnuStampeOrisPersonalizzazione.Name = "mnuStampeOrisPersonalizzazione"
        Me.mnuStampeOrisPersonalizzazione.Size = New System.Drawing.Size(166, 22)
        Me.mnuStampeOrisPersonalizzazione.Text = "Personalizzazione"
        '
        'mnuStampeMultidays
        '
        Me.mnuStampeMultidays.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStampeMultidaysTempo, Me.mnuStampeMultidaysPunti, Me.mnuStampeMultidaysCircuito})
        Me.mnuStampeMultidays.Name = "mnuStampeMultidays"
        Me.mnuStampeMultidays.Size = New System.Drawing.Size(180, 22)
        Me.mnuStampeMultidays.Text = "Stampe Multidays"
        '
        'mnuStampeMultidaysTempo
        '
        Me.mnuStampeMultidaysTempo.Name = "mnuStampeMultidaysTempo"
        Me.mnuStampeMultidaysTempo.Size = New System.Drawing.Size(207, 22)
        Me.mnuStampeMultidaysTempo.Text = "Classifica Tempo"
        '
        'mnuStampeMultidaysPunti
        '
        Me.mnuStampeMultidaysPunti.Name = "mnuStampeMultidaysPunti"
        Me.mnuStampeMultidaysPunti.Size = New System.Drawing.Size(207, 22)
        Me.mnuStampeMultidaysPunti.Text = "Classifica Punti"
        '
        'mnuStampeMultidaysCircuito
        '
        Me.mnuStampeMultidaysCircuito.Name = "mnuStampeMultidaysCircuito"
        Me.mnuStampeMultidaysCircuito.Size = New System.Drawing.Size(207, 22)
        Me.mnuStampeMultidaysCircuito.Text = "Classifica Punti (Circuito)"
        '
        'MnuStampeBar1
        '
        Me.MnuStampeBar1.Name = "MnuStampeBar1"
        Me.MnuStampeBar1.Size = New System.Drawing.Size(177, 6)
        '
        'MnuStampeSegreteria
        '
        Me.MnuStampeSegreteria.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuStampeEtichette, Me.mnuStampaEtichetteLabelWriter, Me.mnuStampaEtichetteStaffetta, Me.MnuStampeCartellino, Me.MnuStampeMTBO, Me.mnuStampaPettoraliLoghi, Me.mnuStampaDescrizionePunti, Me.ToolStripMenuItem10, Me.MnuStampeBusteSocieta, Me.mnuStampeBusteSocietaLoghi, Me.MnuSegreteriaRicevute, Me.ToolStripMenuItem9, Me.MnuStampeCalleRoDisponibili, Me.MnuStampeCalleRoNoleggiate, Me.mnuStampeCalleRoNoleggiateNomi})
        Me.MnuStampeSegreteria.Name = "MnuStampeSegreteria"
        Me.MnuStampeSegreteria.Size = New System.Drawing.Size(180, 22)
    End Sub

End Class
