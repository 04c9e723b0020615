Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Codice generato da Progettazione Windows Form "

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuEsportaJsonClassifiche.Name = "mnuEsportaJsonClassifiche"
        Me.mnuEsportaJsonClassifiche.Size = New System.Drawing.Size(246, 22)
        Me.mnuEsportaJsonClassifiche.Text = "Classifiche"
        'mnuEsportaJsonClassificheTrailO
        Me.mnuEsportaJsonClassificheTrailO.Name = "mnuEsportaJsonClassificheTrailO"
        Me.mnuEsportaJsonClassificheTrailO.Size = New System.Drawing.Size(246, 22)
        Me.mnuEsportaJsonClassificheTrailO.Text = "Classifiche Trail-O"
        'mnuEsportaJsonClassificheTrailORisposte
        Me.mnuEsportaJsonClassificheTrailORisposte.Name = "mnuEsportaJsonClassificheTrailORisposte"
        Me.mnuEsportaJsonClassificheTrailORisposte.Size = New System.Drawing.Size(246, 22)
        Me.mnuEsportaJsonClassificheTrailORisposte.Text = "Classifiche Trail-O (Con risposte)"
        'mnuEsportaHtmlMobile
        Me.mnuEsportaHtmlMobile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEsportaMobile})
        Me.mnuEsportaHtmlMobile.Image = CType(resources.GetObject("mnuEsportaHtmlMobile.Image"), System.Drawing.Image)
        Me.mnuEsportaHtmlMobile.Name = "mnuEsportaHtmlMobile"
        Me.mnuEsportaHtmlMobile.Size = New System.Drawing.Size(192, 22)
        Me.mnuEsportaHtmlMobile.Text = "Formato Html Mobile"
        'mnuEsportaMobile
        Me.mnuEsportaMobile.Name = "mnuEsportaMobile"
        Me.mnuEsportaMobile.Size = New System.Drawing.Size(113, 22)
        Me.mnuEsportaMobile.Text = "Esporta"
        'MnuEsportaFiso
        Me.MnuEsportaFiso.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuEsportaFisoRisultatiIOF, Me.mnuEsportaFisoRsultatiXmlIof30Accorpate, Me.MnuEsportaFisoRisultatiIOFStaffette, Me.MnuEsportaFisoRisultatiExcel, Me.MnuEsportaFisoRisultatiOrigare, Me.MnuEsportaFisoRisultatiTxt, Me.mnuEsportaFisoDelegato})
        Me.MnuEsportaFiso.Image = CType(resources.GetObject("MnuEsportaFiso.Image"), System.Drawing.Image)
        Me.MnuEsportaFiso.Name = "MnuEsportaFiso"
        Me.MnuEsportaFiso.Size = New System.Drawing.Size(192, 22)
        Me.MnuEsportaFiso.Text = "Fiso"
        'MnuEsportaFisoRisultatiIOF
        Me.MnuEsportaFisoRisultatiIOF.Image = CType(resources.GetObject("MnuEsportaFisoRisultatiIOF.Image"), System.Drawing.Image)
        Me.MnuEsportaFisoRisultatiIOF.Name = "MnuEsportaFisoRisultatiIOF"
        Me.MnuEsportaFisoRisultatiIOF.Size = New System.Drawing.Size(240, 22)
        Me.MnuEsportaFisoRisultatiIOF.Text = "Risultati (Xml Iof 3.0)"
        'mnuEsportaFisoRsultatiXmlIof30Accorpate
        Me.mnuEsportaFisoRsultatiXmlIof30Accorpate.Image = My.Resources.Resources.Iof
        Me.mnuEsportaFisoRsultatiXmlIof30Accorpate.Name = "mnuEsportaFisoRsultatiXmlIof30Accorpate"
        Me.mnuEsportaFisoRsultatiXmlIof30Accorpate.Size = New System.Drawing.Size(240, 22)
        Me.mnuEsportaFisoRsultatiXmlIof30Accorpate.Text = "Risultati (Xml Iof 3.0 Accorpate)"
        'MnuEsportaFisoRisultatiIOFStaffette
        Me.MnuEsportaFisoRisultatiIOFStaffette.Image = My.Resources.Resources.Iof1
        Me.MnuEsportaFisoRisultatiIOFStaffette.Name = "MnuEsportaFisoRisultatiIOFStaffette"
        Me.MnuEsportaFisoRisultatiIOFStaffette.Size = New System.Drawing.Size(240, 22)
        Me.MnuEsportaFisoRisultatiIOFStaffette.Text = "Risultati (Xml Iof 3.0 Staffette)"
        'MnuEsportaFisoRisultatiExcel
        Me.MnuEsportaFisoRisultatiExcel.Image = CType(resources.GetObject("MnuEsportaFisoRisultatiExcel.Image"), System.Drawing.Image)
        Me.MnuEsportaFisoRisultatiExcel.Name = "MnuEsportaFisoRisultatiExcel"
        Me.MnuEsportaFisoRisultatiExcel.Size = New System.Drawing.Size(240, 22)
        Me.MnuEsportaFisoRisultatiExcel.Text = "Risultati (Excel)"
        'MnuEsportaFisoRisultatiOrigare
        Me.MnuEsportaFisoRisultatiOrigare.Image = CType(resources.GetObject("MnuEsportaFisoRisultatiOrigare.Image"), System.Drawing.Image)
        Me.MnuEsportaFisoRisultatiOrigare.Name = "MnuEsportaFisoRisultatiOrigare"
        Me.MnuEsportaFisoRisultatiOrigare.Size = New System.Drawing.Size(240, 22)
        Me.MnuEsportaFisoRisultatiOrigare.Text = "Risultati (Origare)"
        'MnuEsportaFisoRisultatiTxt
        Me.MnuEsportaFisoRisultatiTxt.Image = CType(resources.GetObject("MnuEsportaFisoRisultatiTxt.Image"), System.Drawing.Image)
        Me.MnuEsportaFisoRisultatiTxt.Name = "MnuEsportaFisoRisultatiTxt"
        Me.MnuEsportaFisoRisultatiTxt.Size = New System.Drawing.Size(240, 22)
        Me.MnuEsportaFisoRisultatiTxt.Text = "Risultati (txt)"
        'mnuEsportaFisoDelegato
        Me.mnuEsportaFisoDelegato.Image = CType(resources.GetObject("mnuEsportaFisoDelegato.Image"), System.Drawing.Image)
        Me.mnuEsportaFisoDelegato.Name = "mnuEsportaFisoDelegato"
        Me.mnuEsportaFisoDelegato.Size = New System.Drawing.Size(240, 22)
        Me.mnuEsportaFisoDelegato.Text = "File per Delegato"
        'mnuEsportaSplitsBrowser
        Me.mnuEsportaSplitsBrowser.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEsportaSplitsBrowserCSV})
        Me.mnuEsportaSplitsBrowser.Image = CType(resources.GetObject("mnuEsportaSplitsBrowser.Image"), System.Drawing.Image)
        Me.mnuEsportaSplitsBrowser.Name = "mnuEsportaSplitsBrowser"
        Me.mnuEsportaSplitsBrowser.Size = New System.Drawing.Size(192, 22)
        Me.mnuEsportaSplitsBrowser.Text = "Formato SplitsBrowser"
        'mnuEsportaSplitsBrowserCSV
        Me.mnuEsportaSplitsBrowserCSV.Name = "mnuEsportaSplitsBrowserCSV"
        Me.mnuEsportaSplitsBrowserCSV.Size = New System.Drawing.Size(168, 22)
        Me.mnuEsportaSplitsBrowserCSV.Text = "SplitsBrowser CSV"
        'mnuEsportaANT
        Me.mnuEsportaANT.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEsportaANTFileConfigurazione, Me.mnuEsportaANTStartList})
        Me.mnuEsportaANT.Image = My.Resources.Resources.ANT
        Me.mnuEsportaANT.Name = "mnuEsportaANT"
        Me.mnuEsportaANT.Size = New System.Drawing.Size(192, 22)
        Me.mnuEsportaANT.Text = "ANT Trail-O"
        'mnuEsportaANTFileConfigurazione
        Me.mnuEsportaANTFileConfigurazione.Name = "mnuEsportaANTFileConfigurazione"
        Me.mnuEsportaANTFileConfigurazione.Size = New System.Drawing.Size(164, 22)
        Me.mnuEsportaANTFileConfigurazione.Text = "Configurazione..."
        'mnuEsportaANTStartList
        Me.mnuEsportaANTStartList.Name = "mnuEsportaANTStartList"
        Me.mnuEsportaANTStartList.Size = New System.Drawing.Size(164, 22)
        Me.mnuEsportaANTStartList.Text = "Griglia"
        'mnuEsportaLoggator
        Me.mnuEsportaLoggator.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEsportaLoggatorGPSCsv, Me.mnuEsportaLoggatorElencoGPS})
        Me.mnuEsportaLoggator.Image = My.Resources.Resources.Loggator
        Me.mnuEsportaLoggator.Name = "mnuEsportaLoggator"
        Me.mnuEsportaLoggator.Size = New System.Drawing.Size(192, 22)
        Me.mnuEsportaLoggator.Text = "Loggator"
        'mnuEsportaLoggatorGPSCsv
        Me.mnuEsportaLoggatorGPSCsv.Name = "mnuEsportaLoggatorGPSCsv"
        Me.mnuEsportaLoggatorGPSCsv.Size = New System.Drawing.Size(133, 22)
        Me.mnuEsportaLoggatorGPSCsv.Text = "GPS (csv)"
        'mnuEsportaLoggatorElencoGPS
        Me.mnuEsportaLoggatorElencoGPS.Name = "mnuEsportaLoggatorElencoGPS"
        Me.mnuEsportaLoggatorElencoGPS.Size = New System.Drawing.Size(133, 22)
        Me.mnuEsportaLoggatorElencoGPS.Text = "Elenco GPS"
        'mnuEsportaBranevan
        Me.mnuEsportaBranevan.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExportaBranevanPunchingStatus})
        Me.mnuEsportaBranevan.Image = My.Resources.Resources.MP
        Me.mnuEsportaBranevan.Name = "mnuEsportaBranevan"
        Me.mnuEsportaBranevan.Size = New System.Drawing.Size(192, 22)
        Me.mnuEsportaBranevan.Text = "Branevan"
        'mnuExportaBranevanPunchingStatus
        Me.mnuExportaBranevanPunchingStatus.Name = "mnuExportaBranevanPunchingStatus"
        Me.mnuExportaBranevanPunchingStatus.Size = New System.Drawing.Size(160, 22)
        Me.mnuExportaBranevanPunchingStatus.Text = "Punching Status"
        'MnuEsportaObterex
        Me.MnuEsportaObterex.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEsportaObterexLive, Me.AppAndroidToolStripMenuItem, Me.mnuEsportaObterexRegistraEventoLive})
        Me.MnuEsportaObterex.Image = CType(resources.GetObject("MnuEsportaObterex.Image"), System.Drawing.Image)
        Me.MnuEsportaObterex.Name = "MnuEsportaObterex"
        Me.MnuEsportaObterex.Size = New System.Drawing.Size(192, 22)
        Me.MnuEsportaObterex.Text = "Obterex"
        'mnuEsportaObterexLive
        Me.mnuEsportaObterexLive.Image = CType(resources.GetObject("mnuEsportaObterexLive.Image"), System.Drawing.Image)
        Me.mnuEsportaObterexLive.Name = "mnuEsportaObterexLive"
        Me.mnuEsportaObterexLive.Size = New System.Drawing.Size(228, 22)
        Me.mnuEsportaObterexLive.Text = "Live"
        'AppAndroidToolStripMenuItem
        Me.AppAndroidToolStripMenuItem.Image = My.Resources.Resources.Android
        Me.AppAndroidToolStripMenuItem.Name = "AppAndroidToolStripMenuItem"
        Me.AppAndroidToolStripMenuItem.Size = New System.Drawing.Size(228, 22)
        Me.AppAndroidToolStripMenuItem.Text = "App Android"
        'mnuEsportaObterexRegistraEventoLive
        Me.mnuEsportaObterexRegistraEventoLive.Image = CType(resources.GetObject("mnuEsportaObterexRegistraEventoLive.Image"), System.Drawing.Image)
        Me.mnuEsportaObterexRegistraEventoLive.Name = "mnuEsportaObterexRegistraEventoLive"
        Me.mnuEsportaObterexRegistraEventoLive.Size = New System.Drawing.Size(228, 22)
        Me.mnuEsportaObterexRegistraEventoLive.Text = "Registra Evento Live (OnLine)"
        'MnuEsegui
        Me.MnuEsegui.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuEseguiCrono, Me.MnuEseguiCalleRo, Me.mnuEseguiObterexReader, Me.mnuEseguiVisual, Me.mnuEseguiSymbols, Me.mnuEseguiObterexIscrizioni, Me.mnuEseguiRadioSender, Me.mnuEseguiObterexLiveCenter, Me.mnuEseguiUanStation, Me.mnuEseguiObterexTS, Me.mnuEseguiVideoBrick, Me.mnuEseguiObterexTV, Me.mnuEseguiSFRManager, Me.mnuEseguiToolStrip, Me.mnuEseguiObterexChat, Me.mnuEseguiModalitaLite})
        Me.MnuEsegui.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuEsegui.Name = "MnuEsegui"
        Me.MnuEsegui.Size = New System.Drawing.Size(53, 20)
        Me.MnuEsegui.Text = "&Esegui"
        'MnuEseguiCrono
        Me.MnuEseguiCrono.Image = My.Resources.Resources.Crono
        Me.MnuEseguiCrono.Name = "MnuEseguiCrono"
        Me.MnuEseguiCrono.Size = New System.Drawing.Size(170, 22)
        Me.MnuEseguiCrono.Text = "Obterex &Crono"
        'MnuEseguiCalleRo
        Me.MnuEseguiCalleRo.Image = My.Resources.Resources.CalleRo
        Me.MnuEseguiCalleRo.Name = "MnuEseguiCalleRo"
        Me.MnuEseguiCalleRo.Size = New System.Drawing.Size(170, 22)
        Me.MnuEseguiCalleRo.Text = "Obterex Si-Card"
        Me.MnuEseguiCalleRo.Visible = False
        'mnuEseguiObterexReader
        Me.mnuEseguiObterexReader.Image = My.Resources.Resources.Checkered_Flag_128
        Me.mnuEseguiObterexReader.Name = "mnuEseguiObterexReader"
        Me.mnuEseguiObterexReader.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiObterexReader.Text = "Obterex Reader"
        'mnuEseguiVisual
        Me.mnuEseguiVisual.Image = My.Resources.Resources.Visual
        Me.mnuEseguiVisual.Name = "mnuEseguiVisual"
        Me.mnuEseguiVisual.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiVisual.Text = "Obterex Visual"
        'mnuEseguiSymbols
        Me.mnuEseguiSymbols.Image = CType(resources.GetObject("mnuEseguiSymbols.Image"), System.Drawing.Image)
        Me.mnuEseguiSymbols.Name = "mnuEseguiSymbols"
        Me.mnuEseguiSymbols.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiSymbols.Text = "Obterex Symbols"
        'mnuEseguiObterexIscrizioni
        Me.mnuEseguiObterexIscrizioni.Image = My.Resources.Resources.Icona
        Me.mnuEseguiObterexIscrizioni.Name = "mnuEseguiObterexIscrizioni"
        Me.mnuEseguiObterexIscrizioni.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiObterexIscrizioni.Text = "Obterex Iscrizioni"
        'mnuEseguiRadioSender
        Me.mnuEseguiRadioSender.Image = CType(resources.GetObject("mnuEseguiRadioSender.Image"), System.Drawing.Image)
        Me.mnuEseguiRadioSender.Name = "mnuEseguiRadioSender"
        Me.mnuEseguiRadioSender.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiRadioSender.Text = "Radio Sender"
        Me.mnuEseguiRadioSender.Visible = False
        'mnuEseguiObterexLiveCenter
        Me.mnuEseguiObterexLiveCenter.Image = My.Resources.Resources.livecenter16x16
        Me.mnuEseguiObterexLiveCenter.Name = "mnuEseguiObterexLiveCenter"
        Me.mnuEseguiObterexLiveCenter.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiObterexLiveCenter.Text = "Obterex LiveCenter"
        'mnuEseguiUanStation
        Me.mnuEseguiUanStation.Image = My.Resources.Resources.uanstation16
        Me.mnuEseguiUanStation.Name = "mnuEseguiUanStation"
        Me.mnuEseguiUanStation.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiUanStation.Text = "Obterex UanStation"
        'mnuEseguiObterexTS
        Me.mnuEseguiObterexTS.Image = My.Resources.Resources.TS16x16
        Me.mnuEseguiObterexTS.Name = "mnuEseguiObterexTS"
        Me.mnuEseguiObterexTS.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiObterexTS.Text = "Obterex TS"
        'mnuEseguiVideoBrick
        Me.mnuEseguiVideoBrick.Image = CType(resources.GetObject("mnuEseguiVideoBrick.Image"), System.Drawing.Image)
        Me.mnuEseguiVideoBrick.Name = "mnuEseguiVideoBrick"
        Me.mnuEseguiVideoBrick.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiVideoBrick.Text = "Obterex VideoBrick"
        'mnuEseguiObterexTV
        Me.mnuEseguiObterexTV.Image = My.Resources.Resources.TV16x16
        Me.mnuEseguiObterexTV.Name = "mnuEseguiObterexTV"
        Me.mnuEseguiObterexTV.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiObterexTV.Text = "Obterex TV"
        'mnuEseguiSFRManager
        Me.mnuEseguiSFRManager.Name = "mnuEseguiSFRManager"
        Me.mnuEseguiSFRManager.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiSFRManager.Text = "SFR Manager"
        Me.mnuEseguiSFRManager.Visible = False
        'mnuEseguiToolStrip
        Me.mnuEseguiToolStrip.Name = "mnuEseguiToolStrip"
        Me.mnuEseguiToolStrip.Size = New System.Drawing.Size(167, 6)
        'mnuEseguiObterexChat
        Me.mnuEseguiObterexChat.Image = CType(resources.GetObject("mnuEseguiObterexChat.Image"), System.Drawing.Image)
        Me.mnuEseguiObterexChat.Name = "mnuEseguiObterexChat"
        Me.mnuEseguiObterexChat.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiObterexChat.Text = "Speaker Chat"
        'mnuEseguiModalitaLite
        Me.mnuEseguiModalitaLite.Image = CType(resources.GetObject("mnuEseguiModalitaLite.Image"), System.Drawing.Image)
        Me.mnuEseguiModalitaLite.Name = "mnuEseguiModalitaLite"
        Me.mnuEseguiModalitaLite.Size = New System.Drawing.Size(170, 22)
        Me.mnuEseguiModalitaLite.Text = "Modalità Lite"
        'MnuElenchi
        Me.MnuElenchi.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuUtilitaElencoAtleti, Me.MnuOpzioniSocieta, Me.MnuUtilitaElencoNazioni, Me.mnuElencoWRE, Me.MnuUtilitaListeBase, Me.MnuElenchiUtilita, Me.MnuElenchiSeparator1, Me.MnuElenchiSottoclassifiche})
        Me.MnuElenchi.Name = "MnuElenchi"
        Me.MnuElenchi.Size = New System.Drawing.Size(57, 20)
        Me.MnuElenchi.Text = "Elenchi"
        'MnuUtilitaElencoAtleti
        Me.MnuUtilitaElencoAtleti.Name = "MnuUtilitaElencoAtleti"
        Me.MnuUtilitaElencoAtleti.Size = New System.Drawing.Size(170, 22)
        Me.MnuUtilitaElencoAtleti.Text = "Elenco &Atleti..."
        'MnuOpzioniSocieta
        Me.MnuOpzioniSocieta.Name = "MnuOpzioniSocieta"
        Me.MnuOpzioniSocieta.Size = New System.Drawing.Size(170, 22)
        Me.MnuOpzioniSocieta.Text = "Elenco &Società..."
        'MnuUtilitaElencoNazioni
        Me.MnuUtilitaElencoNazioni.Name = "MnuUtilitaElencoNazioni"
        Me.MnuUtilitaElencoNazioni.Size = New System.Drawing.Size(170, 22)
        Me.MnuUtilitaElencoNazioni.Text = "Elenco &Nazioni..."
        'mnuElencoWRE
        Me.mnuElencoWRE.Name = "mnuElencoWRE"
        Me.mnuElencoWRE.Size = New System.Drawing.Size(170, 22)
        Me.mnuElencoWRE.Text = "Elenco WRE..."
        'MnuUtilitaListeBase
        Me.MnuUtilitaListeBase.Name = "MnuUtilitaListeBase"
        Me.MnuUtilitaListeBase.Size = New System.Drawing.Size(170, 22)
        Me.MnuUtilitaListeBase.Text = "Liste Base..."
        'MnuElenchiUtilita
        Me.MnuElenchiUtilita.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuEsportaElenchi, Me.MnuImportaElenchi, Me.MnuResetElenchi})
        Me.MnuElenchiUtilita.Name = "MnuElenchiUtilita"
        Me.MnuElenchiUtilita.Size = New System.Drawing.Size(170, 22)
        Me.MnuElenchiUtilita.Text = "Utilità Elenchi"
        'MnuEsportaElenchi
        Me.MnuEsportaElenchi.Name = "MnuEsportaElenchi"
        Me.MnuEsportaElenchi.Size = New System.Drawing.Size(166, 22)
        Me.MnuEsportaElenchi.Text = "Esporta Elenchi..."
        'MnuImportaElenchi
        Me.MnuImportaElenchi.Name = "MnuImportaElenchi"
        Me.MnuImportaElenchi.Size = New System.Drawing.Size(166, 22)
        Me.MnuImportaElenchi.Text = "Importa Elenchi..."
        'MnuResetElenchi
        Me.MnuResetElenchi.Name = "MnuResetElenchi"
        Me.MnuResetElenchi.Size = New System.Drawing.Size(166, 22)
        Me.MnuResetElenchi.Text = "Reset Elenchi"
        'MnuElenchiSeparator1
        Me.MnuElenchiSeparator1.Name = "MnuElenchiSeparator1"
        Me.MnuElenchiSeparator1.Size = New System.Drawing.Size(167, 6)
        'MnuElenchiSottoclassifiche
        Me.MnuElenchiSottoclassifiche.Name = "MnuElenchiSottoclassifiche"
        Me.MnuElenchiSottoclassifiche.Size = New System.Drawing.Size(170, 22)
        Me.MnuElenchiSottoclassifiche.Text = "Sotto &Classifiche..."
        'MnuOpzioni
        Me.MnuOpzioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuOpzioniCerca, Me.MnuOpzioniBar2, Me.mnuUtilitaPlugins, Me.ToolStripMenuItem21, Me.MnuOpzioniTempoPartenza, Me.mnuUtilitaModificaTempoPunto, Me.MnuOpzioniBar3, Me.MnuOpzioniAssociazioneFile, Me.MnuOpzioniBar4, Me.MnuOpzioniStatoGara, Me.MnuAzzeraPettorali, Me.MnuUtilitaRiassegnaPettorali, Me.MnuUtilitaPettoraliND, Me.MnuUtilitaCardNoleggio, Me.MnuUtilitaRicalcola, Me.mnuUtilitaRecuperoBackup, Me.mnuUtilitaCopieFileGara, Me.mnuUtilitaOperazioniAuto, Me.mnuUtilitaSIBackup, Me.mnuUtilitaVerificaPM, Me.mnuUtilitaRecuperaScarichiDaBackup, Me.mnuUtilitaAttraversamenti, Me.mnuTempoTrattaMinima, Me.cmdUtilitaPuntiRadio, Me.mnuUtilitaModificaPuntiRadio, Me.mnuStatoWebServer, Me.mnuUtilitaAbbinamentoCategorieProva, Me.mnuUtilitaGiuriaDiGara, Me.MnuUtilitaScaricaDatiCertificatiMedici})
        Me.MnuOpzioni.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuOpzioni.Name = "MnuOpzioni"
        Me.MnuOpzioni.Size = New System.Drawing.Size(50, 20)
        Me.MnuOpzioni.Text = "&Utilità"
        'MnuOpzioniCerca
        Me.MnuOpzioniCerca.Image = CType(resources.GetObject("MnuOpzioniCerca.Image"), System.Drawing.Image)
        Me.MnuOpzioniCerca.Name = "MnuOpzioniCerca"
        Me.MnuOpzioniCerca.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MnuOpzioniCerca.Size = New System.Drawing.Size(243, 22)
        Me.MnuOpzioniCerca.Text = "Cerca..."
        'MnuOpzioniBar2
        Me.MnuOpzioniBar2.Name = "MnuOpzioniBar2"
        Me.MnuOpzioniBar2.Size = New System.Drawing.Size(240, 6)
        'mnuUtilitaPlugins
        Me.mnuUtilitaPlugins.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuPluginsConfigurazione, Me.mnuPluginsSeparator})
        Me.mnuUtilitaPlugins.Image = My.Resources.Resources._68
        Me.mnuUtilitaPlugins.Name = "mnuUtilitaPlugins"
        Me.mnuUtilitaPlugins.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaPlugins.Text = "Plugins"
        'mnuPluginsConfigurazione
        Me.mnuPluginsConfigurazione.Name = "mnuPluginsConfigurazione"
        Me.mnuPluginsConfigurazione.Size = New System.Drawing.Size(164, 22)
        Me.mnuPluginsConfigurazione.Text = "Configurazione..."
        'mnuPluginsSeparator
        Me.mnuPluginsSeparator.Name = "mnuPluginsSeparator"
        Me.mnuPluginsSeparator.Size = New System.Drawing.Size(161, 6)
        'ToolStripMenuItem21
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(240, 6)
        'MnuOpzioniTempoPartenza
        Me.MnuOpzioniTempoPartenza.Image = My.Resources.Resources.Alarm_clock1
        Me.MnuOpzioniTempoPartenza.Name = "MnuOpzioniTempoPartenza"
        Me.MnuOpzioniTempoPartenza.Size = New System.Drawing.Size(243, 22)
        Me.MnuOpzioniTempoPartenza.Text = "&Tempo Partenza..."
        'mnuUtilitaModificaTempoPunto
        Me.mnuUtilitaModificaTempoPunto.Name = "mnuUtilitaModificaTempoPunto"
        Me.mnuUtilitaModificaTempoPunto.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaModificaTempoPunto.Text = "Modifica Tempo Punto..."
        'MnuOpzioniBar3
        Me.MnuOpzioniBar3.Name = "MnuOpzioniBar3"
        Me.MnuOpzioniBar3.Size = New System.Drawing.Size(240, 6)
        Me.MnuOpzioniBar3.Visible = False
        'MnuOpzioniAssociazioneFile
        Me.MnuOpzioniAssociazioneFile.Name = "MnuOpzioniAssociazioneFile"
        Me.MnuOpzioniAssociazioneFile.Size = New System.Drawing.Size(243, 22)
        Me.MnuOpzioniAssociazioneFile.Text = "Associazione &File"
        Me.MnuOpzioniAssociazioneFile.Visible = False
        'MnuOpzioniBar4
        Me.MnuOpzioniBar4.Name = "MnuOpzioniBar4"
        Me.MnuOpzioniBar4.Size = New System.Drawing.Size(240, 6)
        'MnuOpzioniStatoGara
        Me.MnuOpzioniStatoGara.Name = "MnuOpzioniStatoGara"
        Me.MnuOpzioniStatoGara.Size = New System.Drawing.Size(243, 22)
        Me.MnuOpzioniStatoGara.Text = "Stato &Gara..."
        'MnuAzzeraPettorali
        Me.MnuAzzeraPettorali.Name = "MnuAzzeraPettorali"
        Me.MnuAzzeraPettorali.Size = New System.Drawing.Size(243, 22)
        Me.MnuAzzeraPettorali.Text = "&Incremento Pettorali"
        Me.MnuAzzeraPettorali.Visible = False
        'MnuUtilitaRiassegnaPettorali
        Me.MnuUtilitaRiassegnaPettorali.Image = CType(resources.GetObject("MnuUtilitaRiassegnaPettorali.Image"), System.Drawing.Image)
        Me.MnuUtilitaRiassegnaPettorali.Name = "MnuUtilitaRiassegnaPettorali"
        Me.MnuUtilitaRiassegnaPettorali.Size = New System.Drawing.Size(243, 22)
        Me.MnuUtilitaRiassegnaPettorali.Text = "Riassegna Pettorali..."
        'MnuUtilitaPettoraliND
        Me.MnuUtilitaPettoraliND.Name = "MnuUtilitaPettoraliND"
        Me.MnuUtilitaPettoraliND.Size = New System.Drawing.Size(243, 22)
        Me.MnuUtilitaPettoraliND.Text = "Pettorali Disponibili..."
        'MnuUtilitaCardNoleggio
        Me.MnuUtilitaCardNoleggio.Image = My.Resources.Resources.CalleroNol
        Me.MnuUtilitaCardNoleggio.Name = "MnuUtilitaCardNoleggio"
        Me.MnuUtilitaCardNoleggio.Size = New System.Drawing.Size(243, 22)
        Me.MnuUtilitaCardNoleggio.Text = "Card a noleggio..."
        'MnuUtilitaRicalcola
        Me.MnuUtilitaRicalcola.Image = My.Resources.Resources.Accounting
        Me.MnuUtilitaRicalcola.Name = "MnuUtilitaRicalcola"
        Me.MnuUtilitaRicalcola.Size = New System.Drawing.Size(243, 22)
        Me.MnuUtilitaRicalcola.Text = "Ricalcola quote..."
        'mnuUtilitaRecuperoBackup
        Me.mnuUtilitaRecuperoBackup.Image = My.Resources.Resources.Downloads_folder
        Me.mnuUtilitaRecuperoBackup.Name = "mnuUtilitaRecuperoBackup"
        Me.mnuUtilitaRecuperoBackup.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaRecuperoBackup.Text = "Recupero Backup..."
        'mnuUtilitaCopieFileGara
        Me.mnuUtilitaCopieFileGara.Image = My.Resources.Resources.Copy1
        Me.mnuUtilitaCopieFileGara.Name = "mnuUtilitaCopieFileGara"
        Me.mnuUtilitaCopieFileGara.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaCopieFileGara.Text = "Copie File Gara..."
        'mnuUtilitaOperazioniAuto
        Me.mnuUtilitaOperazioniAuto.Image = CType(resources.GetObject("mnuUtilitaOperazioniAuto.Image"), System.Drawing.Image)
        Me.mnuUtilitaOperazioniAuto.Name = "mnuUtilitaOperazioniAuto"
        Me.mnuUtilitaOperazioniAuto.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaOperazioniAuto.Text = "Operazioni Automatiche..."
        'mnuUtilitaSIBackup
        Me.mnuUtilitaSIBackup.Image = CType(resources.GetObject("mnuUtilitaSIBackup.Image"), System.Drawing.Image)
        Me.mnuUtilitaSIBackup.Name = "mnuUtilitaSIBackup"
        Me.mnuUtilitaSIBackup.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaSIBackup.Text = "Lettura Backup Stazioni..."
        'mnuUtilitaVerificaPM
        Me.mnuUtilitaVerificaPM.Image = My.Resources.Resources.Yellow_bookmark
        Me.mnuUtilitaVerificaPM.Name = "mnuUtilitaVerificaPM"
        Me.mnuUtilitaVerificaPM.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaVerificaPM.Text = "Verifica PM..."
        'mnuUtilitaRecuperaScarichiDaBackup
        Me.mnuUtilitaRecuperaScarichiDaBackup.Image = My.Resources.Resources.Blue_bookmark
        Me.mnuUtilitaRecuperaScarichiDaBackup.Name = "mnuUtilitaRecuperaScarichiDaBackup"
        Me.mnuUtilitaRecuperaScarichiDaBackup.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaRecuperaScarichiDaBackup.Text = "Recupera scarichi da backup..."
        'mnuUtilitaAttraversamenti
        Me.mnuUtilitaAttraversamenti.Image = CType(resources.GetObject("mnuUtilitaAttraversamenti.Image"), System.Drawing.Image)
        Me.mnuUtilitaAttraversamenti.Name = "mnuUtilitaAttraversamenti"
        Me.mnuUtilitaAttraversamenti.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaAttraversamenti.Text = "Attraversamenti..."
        'mnuTempoTrattaMinima
        Me.mnuTempoTrattaMinima.Image = My.Resources.Resources.Forbidden
        Me.mnuTempoTrattaMinima.Name = "mnuTempoTrattaMinima"
        Me.mnuTempoTrattaMinima.Size = New System.Drawing.Size(243, 22)
        Me.mnuTempoTrattaMinima.Text = "Tempo Tratta Minima..."
        'cmdUtilitaPuntiRadio
        Me.cmdUtilitaPuntiRadio.Image = My.Resources.Resources.radio1
        Me.cmdUtilitaPuntiRadio.Name = "cmdUtilitaPuntiRadio"
        Me.cmdUtilitaPuntiRadio.Size = New System.Drawing.Size(243, 22)
        Me.cmdUtilitaPuntiRadio.Text = "Punti Radio..."
        'mnuUtilitaModificaPuntiRadio
        Me.mnuUtilitaModificaPuntiRadio.Image = My.Resources.Resources.radioRossa
        Me.mnuUtilitaModificaPuntiRadio.Name = "mnuUtilitaModificaPuntiRadio"
        Me.mnuUtilitaModificaPuntiRadio.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaModificaPuntiRadio.Text = "Modifica Punti Radio..."
        'mnuStatoWebServer
        Me.mnuStatoWebServer.Image = CType(resources.GetObject("mnuStatoWebServer.Image"), System.Drawing.Image)
        Me.mnuStatoWebServer.Name = "mnuStatoWebServer"
        Me.mnuStatoWebServer.Size = New System.Drawing.Size(243, 22)
        Me.mnuStatoWebServer.Text = "Stato WebServer..."
        'mnuUtilitaAbbinamentoCategorieProva
        Me.mnuUtilitaAbbinamentoCategorieProva.Image = My.Resources.Resources._42
        Me.mnuUtilitaAbbinamentoCategorieProva.Name = "mnuUtilitaAbbinamentoCategorieProva"
        Me.mnuUtilitaAbbinamentoCategorieProva.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaAbbinamentoCategorieProva.Text = "Abbinamento Categorie Prova..."
        'mnuUtilitaGiuriaDiGara
        Me.mnuUtilitaGiuriaDiGara.Image = CType(resources.GetObject("mnuUtilitaGiuriaDiGara.Image"), System.Drawing.Image)
        Me.mnuUtilitaGiuriaDiGara.Name = "mnuUtilitaGiuriaDiGara"
        Me.mnuUtilitaGiuriaDiGara.Size = New System.Drawing.Size(243, 22)
        Me.mnuUtilitaGiuriaDiGara.Text = "Giuria di gara..."
        'MnuUtilitaScaricaDatiCertificatiMedici
        Me.MnuUtilitaScaricaDatiCertificatiMedici.Image = My.Resources.Resources.Certificato2
        Me.MnuUtilitaScaricaDatiCertificatiMedici.Name = "MnuUtilitaScaricaDatiCertificatiMedici"
        Me.MnuUtilitaScaricaDatiCertificatiMedici.Size = New System.Drawing.Size(243, 22)
        Me.MnuUtilitaScaricaDatiCertificatiMedici.Text = "Aggiorna certificati medici"
        'MnuOpzion
        Me.MnuOpzion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOpzioniImpostazioni, Me.mnuImpostazioniGara, Me.mnuOpzioniLingua, Me.MnuOpzionBar1, Me.mnuOpzioniValuta, Me.MnuOpzionBar2, Me.MnuOpzioniBunner, Me.mnuOpzioniImpostazioniOris})
        Me.MnuOpzion.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuOpzion.Name = "MnuOpzion"
        Me.MnuOpzion.Size = New System.Drawing.Size(60, 20)
        Me.MnuOpzion.Text = "&Opzioni"
        'mnuOpzioniImpostazioni
        Me.mnuOpzioniImpostazioni.Image = My.Resources.Resources.Setup
        Me.mnuOpzioniImpostazioni.Name = "mnuOpzioniImpostazioni"
        Me.mnuOpzioniImpostazioni.Size = New System.Drawing.Size(177, 22)
        Me.mnuOpzioniImpostazioni.Text = "Impostazioni..."
        'mnuImpostazioniGara
        Me.mnuImpostazioniGara.Name = "mnuImpostazioniGara"
        Me.mnuImpostazioniGara.Size = New System.Drawing.Size(177, 22)
        Me.mnuImpostazioniGara.Text = "Impostazioni gara..."
        'mnuOpzioniLingua
        Me.mnuOpzioniLingua.Image = CType(resources.GetObject("mnuOpzioniLingua.Image"), System.Drawing.Image)
        Me.mnuOpzioniLingua.Name = "mnuOpzioniLingua"
        Me.mnuOpzioniLingua.Size = New System.Drawing.Size(177, 22)
        Me.mnuOpzioniLingua.Text = "Lingua (Language)"
        'MnuOpzionBar1
        Me.MnuOpzionBar1.Name = "MnuOpzionBar1"
        Me.MnuOpzionBar1.Size = New System.Drawing.Size(174, 6)
        'mnuOpzioniValuta
        Me.mnuOpzioniValuta.Image = My.Resources.Resources.Euro
        Me.mnuOpzioniValuta.Name = "mnuOpzioniValuta"
        Me.mnuOpzioniValuta.Size = New System.Drawing.Size(177, 22)
        Me.mnuOpzioniValuta.Text = "Valuta - Cambio..."
        'MnuOpzionBar2
        Me.MnuOpzionBar2.Name = "MnuOpzionBar2"
        Me.MnuOpzionBar2.Size = New System.Drawing.Size(174, 6)
        'MnuOpzioniBunner
        Me.MnuOpzioniBunner.Name = "MnuOpzioniBunner"
        Me.MnuOpzioniBunner.Size = New System.Drawing.Size(177, 22)
        Me.MnuOpzioniBunner.Text = "&Immagini..."
        'mnuOpzioniImpostazioniOris
        Me.mnuOpzioniImpostazioniOris.Name = "mnuOpzioniImpostazioniOris"
        Me.mnuOpzioniImpostazioniOris.Size = New System.Drawing.Size(177, 22)
        Me.mnuOpzioniImpostazioniOris.Text = "Impostazioni Oris..."
        'MnuVisualizza
        Me.MnuVisualizza.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuVisualizzaGrigliaCompleta, Me.MnuVisualizzaBar3, Me.MnuVisualizzaSocieta, Me.MnuVisualizzaPagamenti, Me.MnuVisualizzaBar1, Me.MnuVisualizzaStatistiche, Me.MnuVisualizzaClassifiche, Me.MnuVisualizzaClassSocieta, Me.mnuVisualizzaClassificaPuntiRadio, Me.MnuVisualizzaCronologico, Me.mnuVisualizzaPuntiPunzonati, Me.mnuBatterieSIAC, Me.MnuVisualizzaBar2, Me.mnuViewToolbar, Me.mnuViewStatusBar})
        Me.MnuVisualizza.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuVisualizza.Name = "MnuVisualizza"
        Me.MnuVisualizza.Size = New System.Drawing.Size(69, 20)
        Me.MnuVisualizza.Text = "&Visualizza"
        'MnuVisualizzaGrigliaCompleta
        Me.MnuVisualizzaGrigliaCompleta.Name = "MnuVisualizzaGrigliaCompleta"
        Me.MnuVisualizzaGrigliaCompleta.Size = New System.Drawing.Size(196, 22)
        Me.MnuVisualizzaGrigliaCompleta.Text = "Griglie"
        'MnuVisualizzaBar3
        Me.MnuVisualizzaBar3.Name = "MnuVisualizzaBar3"
        Me.MnuVisualizzaBar3.Size = New System.Drawing.Size(193, 6)
        'MnuVisualizzaSocieta
        Me.MnuVisualizzaSocieta.Name = "MnuVisualizzaSocieta"
        Me.MnuVisualizzaSocieta.Size = New System.Drawing.Size(196, 22)
        Me.MnuVisualizzaSocieta.Text = "&Società Iscritte..."
        'MnuVisualizzaPagamenti
        Me.MnuVisualizzaPagamenti.Name = "MnuVisualizzaPagamenti"
        Me.MnuVisualizzaPagamenti.Size = New System.Drawing.Size(196, 22)
        Me.MnuVisualizzaPagamenti.Text = "&Pagamenti..."
        'MnuVisualizzaBar1
        Me.MnuVisualizzaBar1.Name = "MnuVisualizzaBar1"
        Me.MnuVisualizzaBar1.Size = New System.Drawing.Size(193, 6)
        'MnuVisualizzaStatistiche
        Me.MnuVisualizzaStatistiche.Image = CType(resources.GetObject("MnuVisualizzaStatistiche.Image"), System.Drawing.Image)
        Me.MnuVisualizzaStatistiche.Name = "MnuVisualizzaStatistiche"
        Me.MnuVisualizzaStatistiche.Size = New System.Drawing.Size(196, 22)
        Me.MnuVisualizzaStatistiche.Text = "&Statistiche..."
        'MnuVisualizzaClassifiche
        Me.MnuVisualizzaClassifiche.Image = CType(resources.GetObject("MnuVisualizzaClassifiche.Image"), System.Drawing.Image)
        Me.MnuVisualizzaClassifiche.Name = "MnuVisualizzaClassifiche"
        Me.MnuVisualizzaClassifiche.Size = New System.Drawing.Size(196, 22)
        Me.MnuVisualizzaClassifiche.Text = "C&lassifiche..."
        'MnuVisualizzaClassSocieta
        Me.MnuVisualizzaClassSocieta.Name = "MnuVisualizzaClassSocieta"
        Me.MnuVisualizzaClassSocieta.Size = New System.Drawing.Size(196, 22)
        Me.MnuVisualizzaClassSocieta.Text = "Classifica Società"
        'mnuVisualizzaClassificaPuntiRadio
        Me.mnuVisualizzaClassificaPuntiRadio.Image = CType(resources.GetObject("mnuVisualizzaClassificaPuntiRadio.Image"), System.Drawing.Image)
        Me.mnuVisualizzaClassificaPuntiRadio.Name = "mnuVisualizzaClassificaPuntiRadio"
        Me.mnuVisualizzaClassificaPuntiRadio.Size = New System.Drawing.Size(196, 22)
        Me.mnuVisualizzaClassificaPuntiRadio.Text = "Classifica Punti Radio..."
        'MnuVisualizzaCronologico
        Me.MnuVisualizzaCronologico.Name = "MnuVisualizzaCronologico"
        Me.MnuVisualizzaCronologico.Size = New System.Drawing.Size(196, 22)
        Me.MnuVisualizzaCronologico.Text = "C&ronologico..."
        'mnuVisualizzaPuntiPunzonati
        Me.mnuVisualizzaPuntiPunzonati.Image = My.Resources.Resources.cmdKO16
        Me.mnuVisualizzaPuntiPunzonati.Name = "mnuVisualizzaPuntiPunzonati"
        Me.mnuVisualizzaPuntiPunzonati.Size = New System.Drawing.Size(196, 22)
        Me.mnuVisualizzaPuntiPunzonati.Text = "Punti Punzonati..."
        'mnuBatterieSIAC
        Me.mnuBatterieSIAC.Image = My.Resources.Resources.battery_charging
        Me.mnuBatterieSIAC.Name = "mnuBatterieSIAC"
        Me.mnuBatterieSIAC.Size = New System.Drawing.Size(196, 22)
        Me.mnuBatterieSIAC.Text = "Batterie SIAC..."
        'MnuVisualizzaBar2
        Me.MnuVisualizzaBar2.Name = "MnuVisualizzaBar2"
        Me.MnuVisualizzaBar2.Size = New System.Drawing.Size(193, 6)
        'mnuViewToolbar
        Me.mnuViewToolbar.Checked = True
        Me.mnuViewToolbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewToolbar.Name = "mnuViewToolbar"
        Me.mnuViewToolbar.Size = New System.Drawing.Size(196, 22)
        Me.mnuViewToolbar.Text = "Barra degli &strumenti"
        'mnuViewStatusBar
        Me.mnuViewStatusBar.Checked = True
        Me.mnuViewStatusBar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuViewStatusBar.Name = "mnuViewStatusBar"
        Me.mnuViewStatusBar.Size = New System.Drawing.Size(196, 22)
        Me.mnuViewStatusBar.Text = "&Barra di stato"
        'mnuDatiSlave
        Me.mnuDatiSlave.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDatiConcorrentiWeb})
        Me.mnuDatiSlave.Name = "mnuDatiSlave"
        Me.mnuDatiSlave.Size = New System.Drawing.Size(40, 20)
        Me.mnuDatiSlave.Text = "Dati"
        Me.mnuDatiSlave.Visible = False
        'mnuDatiConcorrentiWeb
        Me.mnuDatiConcorrentiWeb.Name = "mnuDatiConcorrentiWeb"
        Me.mnuDatiConcorrentiWeb.Size = New System.Drawing.Size(173, 22)
        Me.mnuDatiConcorrentiWeb.Text = "Concorrenti Web..."
        'MnuHelp
        Me.MnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuGuida, Me.MnuHelpBar1, Me.ContribuisciToolStripMenuItem, Me.MnuHelpAttivazione, Me.mnuAttivazioneModuli, Me.FeedbackESegnalazioneErroriToolStripMenuItem, Me.ControllaAggiornamentiToolStripMenuItem, Me.MnuHelpBar2, Me.mnuHelpAbout})
        Me.MnuHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuHelp.Name = "MnuHelp"
        Me.MnuHelp.Size = New System.Drawing.Size(24, 20)
        Me.MnuHelp.Text = "&?"
        'MnuGuida
        Me.MnuGuida.Image = CType(resources.GetObject("MnuGuida.Image"), System.Drawing.Image)
        Me.MnuGuida.Name = "MnuGuida"
        Me.MnuGuida.Size = New System.Drawing.Size(235, 22)
        Me.MnuGuida.Text = "&Guida"
        'MnuHelpBar1
        Me.MnuHelpBar1.Name = "MnuHelpBar1"
        Me.MnuHelpBar1.Size = New System.Drawing.Size(232, 6)
        'ContribuisciToolStripMenuItem
        Me.ContribuisciToolStripMenuItem.Image = CType(resources.GetObject("ContribuisciToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContribuisciToolStripMenuItem.Name = "ContribuisciToolStripMenuItem"
        Me.ContribuisciToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ContribuisciToolStripMenuItem.Text = "Contribuisci"
        Me.ContribuisciToolStripMenuItem.Visible = False
        'MnuHelpAttivazione
        Me.MnuHelpAttivazione.Image = CType(resources.GetObject("MnuHelpAttivazione.Image"), System.Drawing.Image)
        Me.MnuHelpAttivazione.Name = "MnuHelpAttivazione"
        Me.MnuHelpAttivazione.Size = New System.Drawing.Size(235, 22)
        Me.MnuHelpAttivazione.Text = "Attivazione"
        'mnuAttivazioneModuli
        Me.mnuAttivazioneModuli.Image = My.Resources.Resources._1_134
        Me.mnuAttivazioneModuli.Name = "mnuAttivazioneModuli"
        Me.mnuAttivazioneModuli.Size = New System.Drawing.Size(235, 22)
        Me.mnuAttivazioneModuli.Text = "Attivazione Moduli"
        'FeedbackESegnalazioneErroriToolStripMenuItem
        Me.FeedbackESegnalazioneErroriToolStripMenuItem.Image = CType(resources.GetObject("FeedbackESegnalazioneErroriToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FeedbackESegnalazioneErroriToolStripMenuItem.Name = "FeedbackESegnalazioneErroriToolStripMenuItem"
        Me.FeedbackESegnalazioneErroriToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.FeedbackESegnalazioneErroriToolStripMenuItem.Text = "Feedback e segnalazione errori"
        'ControllaAggiornamentiToolStripMenuItem
        Me.ControllaAggiornamentiToolStripMenuItem.Image = CType(resources.GetObject("ControllaAggiornamentiToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ControllaAggiornamentiToolStripMenuItem.Name = "ControllaAggiornamentiToolStripMenuItem"
        Me.ControllaAggiornamentiToolStripMenuItem.Size = New System.Drawing.Size(235, 22)
        Me.ControllaAggiornamentiToolStripMenuItem.Text = "Controlla Aggiornamenti"
        'MnuHelpBar2
        Me.MnuHelpBar2.Name = "MnuHelpBar2"
        Me.MnuHelpBar2.Size = New System.Drawing.Size(232, 6)
        'mnuHelpAbout
        Me.mnuHelpAbout.Image = CType(resources.GetObject("mnuHelpAbout.Image"), System.Drawing.Image)
        Me.mnuHelpAbout.Name = "mnuHelpAbout"
        Me.mnuHelpAbout.Size = New System.Drawing.Size(235, 22)
        Me.mnuHelpAbout.Text = "&Informazioni su..."
        'MnuNuovaVersione
        Me.MnuNuovaVersione.Name = "MnuNuovaVersione"
        Me.MnuNuovaVersione.Size = New System.Drawing.Size(104, 20)
        Me.MnuNuovaVersione.Text = "Nuova Versione!"
        Me.MnuNuovaVersione.Visible = False
        'mnuDebug
        Me.mnuDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ApriCartellaServerToolStripMenuItem, Me.ElencoWREToolStripMenuItem, Me.TestiMancantiToolStripMenuItem, Me.TestOOLToolStripMenuItem, Me.mnuDebugPuntiTrail, Me.TestLoghiToolStripMenuItem, Me.CodiceSocietàOOLToolStripMenuItem, Me.GraphTVTESTToolStripMenuItem, Me.VacantiTardiToolStripMenuItem, Me.ControllaVacantiToolStripMenuItem, Me.BranevanVideoToolStripMenuItem, Me.mnuDebugImportaExcelTrailGSS, Me.ExportJsonPuntiRadioToolStripMenuItem, Me.ExportPercorsiToolStripMenuItem, Me.ImportPercorsiToolStripMenuItem, Me.ExportJsonStaffetteToolStripMenuItem, Me.ExportBandiereToolStripMenuItem, Me.MD5ToolStripMenuItem, Me.TestBranevanToolStripMenuItem, Me.mnuDebugTestModificaGriglia, Me.SidroidToolStripMenuItem, Me.SimulatoreTVToolStripMenuItem, Me.CreaElencoDaGaraToolStripMenuItem, Me.TestPrintUnicodeToolStripMenuItem})
        Me.mnuDebug.Name = "mnuDebug"
        Me.mnuDebug.Size = New System.Drawing.Size(54, 20)
        Me.mnuDebug.Text = "Debug"
        'ApriCartellaServerToolStripMenuItem
        Me.ApriCartellaServerToolStripMenuItem.Name = "ApriCartellaServerToolStripMenuItem"
        Me.ApriCartellaServerToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ApriCartellaServerToolStripMenuItem.Text = "Apri Cartella Server"
        'ElencoWREToolStripMenuItem
        Me.ElencoWREToolStripMenuItem.Name = "ElencoWREToolStripMenuItem"
        Me.ElencoWREToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ElencoWREToolStripMenuItem.Text = "Elenco WRE"
        'TestiMancantiToolStripMenuItem
        Me.TestiMancantiToolStripMenuItem.Name = "TestiMancantiToolStripMenuItem"
        Me.TestiMancantiToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TestiMancantiToolStripMenuItem.Text = "Testi mancanti"
        'TestOOLToolStripMenuItem
        Me.TestOOLToolStripMenuItem.Name = "TestOOLToolStripMenuItem"
        Me.TestOOLToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TestOOLToolStripMenuItem.Text = "Test OOL"
        'mnuDebugPuntiTrail
        Me.mnuDebugPuntiTrail.Name = "mnuDebugPuntiTrail"
        Me.mnuDebugPuntiTrail.Size = New System.Drawing.Size(196, 22)
        Me.mnuDebugPuntiTrail.Text = "Punti Trail"
        'TestLoghiToolStripMenuItem
        Me.TestLoghiToolStripMenuItem.Name = "TestLoghiToolStripMenuItem"
        Me.TestLoghiToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TestLoghiToolStripMenuItem.Text = "Test Loghi"
        'CodiceSocietàOOLToolStripMenuItem
        Me.CodiceSocietàOOLToolStripMenuItem.Name = "CodiceSocietàOOLToolStripMenuItem"
        Me.CodiceSocietàOOLToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CodiceSocietàOOLToolStripMenuItem.Text = "Codice Società OOL"
        'GraphTVTESTToolStripMenuItem
        Me.GraphTVTESTToolStripMenuItem.Name = "GraphTVTESTToolStripMenuItem"
        Me.GraphTVTESTToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.GraphTVTESTToolStripMenuItem.Text = "Graph.TV TEST"
        'VacantiTardiToolStripMenuItem
        Me.VacantiTardiToolStripMenuItem.Name = "VacantiTardiToolStripMenuItem"
        Me.VacantiTardiToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.VacantiTardiToolStripMenuItem.Text = "Vacanti Tardi"
        'ControllaVacantiToolStripMenuItem
        Me.ControllaVacantiToolStripMenuItem.Name = "ControllaVacantiToolStripMenuItem"
        Me.ControllaVacantiToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ControllaVacantiToolStripMenuItem.Text = "Controlla Vacanti"
        'BranevanVideoToolStripMenuItem
        Me.BranevanVideoToolStripMenuItem.Name = "BranevanVideoToolStripMenuItem"
        Me.BranevanVideoToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.BranevanVideoToolStripMenuItem.Text = "Branevan Video"
        'mnuDebugImportaExcelTrailGSS
        Me.mnuDebugImportaExcelTrailGSS.Name = "mnuDebugImportaExcelTrailGSS"
        Me.mnuDebugImportaExcelTrailGSS.Size = New System.Drawing.Size(196, 22)
        Me.mnuDebugImportaExcelTrailGSS.Text = "Importa Excel Trail GSS"
        'ExportJsonPuntiRadioToolStripMenuItem
        Me.ExportJsonPuntiRadioToolStripMenuItem.Name = "ExportJsonPuntiRadioToolStripMenuItem"
        Me.ExportJsonPuntiRadioToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ExportJsonPuntiRadioToolStripMenuItem.Text = "Export json Punti Radio"
        'ExportPercorsiToolStripMenuItem
        Me.ExportPercorsiToolStripMenuItem.Name = "ExportPercorsiToolStripMenuItem"
        Me.ExportPercorsiToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ExportPercorsiToolStripMenuItem.Text = "Export Percorsi"
        'ImportPercorsiToolStripMenuItem
        Me.ImportPercorsiToolStripMenuItem.Name = "ImportPercorsiToolStripMenuItem"
        Me.ImportPercorsiToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ImportPercorsiToolStripMenuItem.Text = "Import Percorsi"
        'ExportJsonStaffetteToolStripMenuItem
        Me.ExportJsonStaffetteToolStripMenuItem.Name = "ExportJsonStaffetteToolStripMenuItem"
        Me.ExportJsonStaffetteToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ExportJsonStaffetteToolStripMenuItem.Text = "Export Json Staffette"
        'ExportBandiereToolStripMenuItem
        Me.ExportBandiereToolStripMenuItem.Name = "ExportBandiereToolStripMenuItem"
        Me.ExportBandiereToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.ExportBandiereToolStripMenuItem.Text = "Export Bandiere"
        'MD5ToolStripMenuItem
        Me.MD5ToolStripMenuItem.Name = "MD5ToolStripMenuItem"
        Me.MD5ToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.MD5ToolStripMenuItem.Text = "MD5"
        'TestBranevanToolStripMenuItem
        Me.TestBranevanToolStripMenuItem.Name = "TestBranevanToolStripMenuItem"
        Me.TestBranevanToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TestBranevanToolStripMenuItem.Text = "Test Branevan"
        'mnuDebugTestModificaGriglia
        Me.mnuDebugTestModificaGriglia.Name = "mnuDebugTestModificaGriglia"
        Me.mnuDebugTestModificaGriglia.Size = New System.Drawing.Size(196, 22)
        Me.mnuDebugTestModificaGriglia.Text = "Test Modifica Griglia"
        'SidroidToolStripMenuItem
        Me.SidroidToolStripMenuItem.Name = "SidroidToolStripMenuItem"
        Me.SidroidToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.SidroidToolStripMenuItem.Text = "Sidroid"
        'SimulatoreTVToolStripMenuItem
        Me.SimulatoreTVToolStripMenuItem.Name = "SimulatoreTVToolStripMenuItem"
        Me.SimulatoreTVToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.SimulatoreTVToolStripMenuItem.Text = "Simulatore TV"
        'CreaElencoDaGaraToolStripMenuItem
        Me.CreaElencoDaGaraToolStripMenuItem.Name = "CreaElencoDaGaraToolStripMenuItem"
        Me.CreaElencoDaGaraToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.CreaElencoDaGaraToolStripMenuItem.Text = "Crea Elenco Da Gara"
        'TestPrintUnicodeToolStripMenuItem
        Me.TestPrintUnicodeToolStripMenuItem.Name = "TestPrintUnicodeToolStripMenuItem"
        Me.TestPrintUnicodeToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.TestPrintUnicodeToolStripMenuItem.Text = "Test Print Unicode"
        'tbToolBar
        Me.tbToolBar.ImageList = Me.imlToolbarIcons
        Me.tbToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbNuovo, Me.tbApri, Me.tbSalva, Me._tbToolBar_Button4, Me.tbPercorsi, Me.tbIscrizioni, Me._tbToolBar_Button7, Me.tbGriglie, Me.tbPartenza, Me._tbToolBar_Button10, Me.tbCalleRo, Me._tbToolBar_Button12, Me.tbTempi, Me.tbControlloSportident, Me.tbControlloRapido, Me.tbChiudiGara, Me._tbToolBar_Button15, Me.tbClassifiche, Me._tbToolBar_Button17, Me.tbStatistiche, Me._tbToolBar_Button19, Me.tsMancanti, Me.tbCerca, Me.tbGuida, Me.tsSeparatorRefresh, Me.tsRefresh, Me.tsBackMD})
        Me.tbToolBar.Location = New System.Drawing.Point(0, 24)
        Me.tbToolBar.Name = "tbToolBar"
        Me.tbToolBar.Size = New System.Drawing.Size(799, 25)
        Me.tbToolBar.TabIndex = 1
        'imlToolbarIcons
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbarIcons.Images.SetKeyName(0, "New")
        Me.imlToolbarIcons.Images.SetKeyName(1, "Open")
        Me.imlToolbarIcons.Images.SetKeyName(2, "Save")
        Me.imlToolbarIcons.Images.SetKeyName(3, "Print")
        Me.imlToolbarIcons.Images.SetKeyName(4, "Percorsi")
        Me.imlToolbarIcons.Images.SetKeyName(5, "Iscrizioni")
        Me.imlToolbarIcons.Images.SetKeyName(6, "Iscritti")
        Me.imlToolbarIcons.Images.SetKeyName(7, "Partenza2")
        Me.imlToolbarIcons.Images.SetKeyName(8, "Arrivo2")
        Me.imlToolbarIcons.Images.SetKeyName(9, "Arrivo")
        Me.imlToolbarIcons.Images.SetKeyName(10, "Classificati")
        Me.imlToolbarIcons.Images.SetKeyName(11, "Chart5")
        Me.imlToolbarIcons.Images.SetKeyName(12, "Cerca")
        Me.imlToolbarIcons.Images.SetKeyName(13, "Help")
        Me.imlToolbarIcons.Images.SetKeyName(14, "")
        Me.imlToolbarIcons.Images.SetKeyName(15, "Crono")
        Me.imlToolbarIcons.Images.SetKeyName(16, "Sport")
        Me.imlToolbarIcons.Images.SetKeyName(17, "Sport2")
        Me.imlToolbarIcons.Images.SetKeyName(18, "Callero")
        Me.imlToolbarIcons.Images.SetKeyName(19, "Go")
        Me.imlToolbarIcons.Images.SetKeyName(20, "Gare")
        'tbNuovo
        Me.tbNuovo.AutoSize = False
        Me.tbNuovo.ImageIndex = 0
        Me.tbNuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbNuovo.Name = "tbNuovo"
        Me.tbNuovo.Size = New System.Drawing.Size(24, 22)
        Me.tbNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbNuovo.ToolTipText = "Nuovo"
        'tbApri
        Me.tbApri.AutoSize = False
        Me.tbApri.ImageIndex = 1
        Me.tbApri.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbApri.Name = "tbApri"
        Me.tbApri.Size = New System.Drawing.Size(24, 22)
        Me.tbApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbApri.ToolTipText = "Apri"
        'tbSalva
        Me.tbSalva.AutoSize = False
        Me.tbSalva.ImageIndex = 2
        Me.tbSalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbSalva.Name = "tbSalva"
        Me.tbSalva.Size = New System.Drawing.Size(24, 22)
        Me.tbSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbSalva.ToolTipText = "Salva"
        '_tbToolBar_Button4
        Me._tbToolBar_Button4.AutoSize = False
        Me._tbToolBar_Button4.Name = "_tbToolBar_Button4"
        Me._tbToolBar_Button4.Size = New System.Drawing.Size(24, 22)
        'tbPercorsi
        Me.tbPercorsi.AutoSize = False
        Me.tbPercorsi.ImageIndex = 4
        Me.tbPercorsi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbPercorsi.Name = "tbPercorsi"
        Me.tbPercorsi.Size = New System.Drawing.Size(24, 22)
        Me.tbPercorsi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbPercorsi.ToolTipText = "Inserisci Percorsi Categorie"
        'tbIscrizioni
        Me.tbIscrizioni.AutoSize = False
        Me.tbIscrizioni.ImageIndex = 5
        Me.tbIscrizioni.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbIscrizioni.Name = "tbIscrizioni"
        Me.tbIscrizioni.Size = New System.Drawing.Size(24, 22)
        Me.tbIscrizioni.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbIscrizioni.ToolTipText = "Inserisci Iscrizioni"
        '_tbToolBar_Button7
        Me._tbToolBar_Button7.AutoSize = False
        Me._tbToolBar_Button7.Name = "_tbToolBar_Button7"
        Me._tbToolBar_Button7.Size = New System.Drawing.Size(24, 22)
        'tbGriglie
        Me.tbGriglie.AutoSize = False
        Me.tbGriglie.ImageIndex = 6
        Me.tbGriglie.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbGriglie.Name = "tbGriglie"
        Me.tbGriglie.Size = New System.Drawing.Size(24, 22)
        Me.tbGriglie.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbGriglie.ToolTipText = "Prepara Griglie"
        'tbPartenza
        Me.tbPartenza.AutoSize = False
        Me.tbPartenza.ImageIndex = 7
        Me.tbPartenza.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbPartenza.Name = "tbPartenza"
        Me.tbPartenza.Size = New System.Drawing.Size(24, 22)
        Me.tbPartenza.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbPartenza.ToolTipText = "Chiudi Pre-Gara"
        '_tbToolBar_Button10
        Me._tbToolBar_Button10.AutoSize = False
        Me._tbToolBar_Button10.Name = "_tbToolBar_Button10"
        Me._tbToolBar_Button10.Size = New System.Drawing.Size(24, 22)
        'tbCalleRo
        Me.tbCalleRo.AutoSize = False
        Me.tbCalleRo.ImageIndex = 18
        Me.tbCalleRo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbCalleRo.Name = "tbCalleRo"
        Me.tbCalleRo.Size = New System.Drawing.Size(24, 22)
        Me.tbCalleRo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbCalleRo.ToolTipText = "Lancia Si-card"
        Me.tbCalleRo.Visible = False
        '_tbToolBar_Button12
        Me._tbToolBar_Button12.AutoSize = False
        Me._tbToolBar_Button12.Name = "_tbToolBar_Button12"
        Me._tbToolBar_Button12.Size = New System.Drawing.Size(24, 22)
        Me._tbToolBar_Button12.Visible = False
        'tbTempi
        Me.tbTempi.AutoSize = False
        Me.tbTempi.ImageIndex = 8
        Me.tbTempi.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbTempi.Name = "tbTempi"
        Me.tbTempi.Size = New System.Drawing.Size(24, 22)
        Me.tbTempi.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbTempi.ToolTipText = "Inserimento Tempi"
        'tbControlloSportident
        Me.tbControlloSportident.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbControlloSportident.Image = CType(resources.GetObject("tbControlloSportident.Image"), System.Drawing.Image)
        Me.tbControlloSportident.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbControlloSportident.Name = "tbControlloSportident"
        Me.tbControlloSportident.Size = New System.Drawing.Size(23, 22)
        Me.tbControlloSportident.Text = "Controllo Cards"
        'tbControlloRapido
        Me.tbControlloRapido.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbControlloRapido.Image = CType(resources.GetObject("tbControlloRapido.Image"), System.Drawing.Image)
        Me.tbControlloRapido.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbControlloRapido.Name = "tbControlloRapido"
        Me.tbControlloRapido.Size = New System.Drawing.Size(23, 22)
        Me.tbControlloRapido.Text = "Controllo Rapido Cards"
        'tbChiudiGara
        Me.tbChiudiGara.AutoSize = False
        Me.tbChiudiGara.ImageIndex = 9
        Me.tbChiudiGara.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbChiudiGara.Name = "tbChiudiGara"
        Me.tbChiudiGara.Size = New System.Drawing.Size(24, 22)
        Me.tbChiudiGara.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbChiudiGara.ToolTipText = "Chiudi Gara"
        '_tbToolBar_Button15
        Me._tbToolBar_Button15.AutoSize = False
        Me._tbToolBar_Button15.Name = "_tbToolBar_Button15"
        Me._tbToolBar_Button15.Size = New System.Drawing.Size(24, 22)
        'tbClassifiche
        Me.tbClassifiche.AutoSize = False
        Me.tbClassifiche.ImageIndex = 10
        Me.tbClassifiche.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbClassifiche.Name = "tbClassifiche"
        Me.tbClassifiche.Size = New System.Drawing.Size(24, 22)
        Me.tbClassifiche.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbClassifiche.ToolTipText = "Classifiche"
        '_tbToolBar_Button17
        Me._tbToolBar_Button17.AutoSize = False
        Me._tbToolBar_Button17.Name = "_tbToolBar_Button17"
        Me._tbToolBar_Button17.Size = New System.Drawing.Size(24, 22)
        'tbStatistiche
        Me.tbStatistiche.AutoSize = False
        Me.tbStatistiche.ImageIndex = 11
        Me.tbStatistiche.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbStatistiche.Name = "tbStatistiche"
        Me.tbStatistiche.Size = New System.Drawing.Size(24, 22)
        Me.tbStatistiche.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbStatistiche.ToolTipText = "Statistiche"
        '_tbToolBar_Button19
        Me._tbToolBar_Button19.AutoSize = False
        Me._tbToolBar_Button19.Name = "_tbToolBar_Button19"
        Me._tbToolBar_Button19.Size = New System.Drawing.Size(24, 22)
        'tsMancanti
        Me.tsMancanti.CheckOnClick = True
        Me.tsMancanti.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsMancanti.Image = CType(resources.GetObject("tsMancanti.Image"), System.Drawing.Image)
        Me.tsMancanti.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsMancanti.Name = "tsMancanti"
        Me.tsMancanti.Size = New System.Drawing.Size(23, 22)
        Me.tsMancanti.Text = "Mancanti"
        'tbCerca
        Me.tbCerca.AutoSize = False
        Me.tbCerca.ImageIndex = 12
        Me.tbCerca.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbCerca.Name = "tbCerca"
        Me.tbCerca.Size = New System.Drawing.Size(24, 22)
        Me.tbCerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbCerca.ToolTipText = "Cerca"
        'tbGuida
        Me.tbGuida.AutoSize = False
        Me.tbGuida.ImageIndex = 13
        Me.tbGuida.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbGuida.Name = "tbGuida"
        Me.tbGuida.Size = New System.Drawing.Size(24, 22)
        Me.tbGuida.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbGuida.ToolTipText = "Help"
        'tsSeparatorRefresh
        Me.tsSeparatorRefresh.Name = "tsSeparatorRefresh"
        Me.tsSeparatorRefresh.Size = New System.Drawing.Size(6, 25)
        'tsRefresh
        Me.tsRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsRefresh.Image = CType(resources.GetObject("tsRefresh.Image"), System.Drawing.Image)
        Me.tsRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsRefresh.Name = "tsRefresh"
        Me.tsRefresh.Size = New System.Drawing.Size(23, 22)
        Me.tsRefresh.Text = "ToolStripButton1"
        Me.tsRefresh.ToolTipText = "Sincronizza file"
        'tsBackMD
        Me.tsBackMD.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsBackMD.Image = CType(resources.GetObject("tsBackMD.Image"), System.Drawing.Image)
        Me.tsBackMD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsBackMD.Name = "tsBackMD"
        Me.tsBackMD.Size = New System.Drawing.Size(23, 22)
        Me.tsBackMD.ToolTipText = "Torna Alla Modalità Multidays"
        Me.tsBackMD.Visible = False
        'sbStatusBar
        Me.sbStatusBar.BackColor = System.Drawing.SystemColors.Control
        Me.sbStatusBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._sbStatusBar_Panel1, Me.sbErrori, Me.sbWarning, Me.sbInfo, Me._sbStatusBar_Panel3, Me._sbStatusBar_Panel4, Me._sbStatusBar_Panel5})
        Me.sbStatusBar.Location = New System.Drawing.Point(0, 254)
        Me.sbStatusBar.Name = "sbStatusBar"
        Me.sbStatusBar.Size = New System.Drawing.Size(799, 25)
        Me.sbStatusBar.TabIndex = 0
        '_sbStatusBar_Panel1
        Me._sbStatusBar_Panel1.BackColor = System.Drawing.SystemColors.Control
        Me._sbStatusBar_Panel1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me._sbStatusBar_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel1.Name = "_sbStatusBar_Panel1"
        Me._sbStatusBar_Panel1.Size = New System.Drawing.Size(572, 25)
        Me._sbStatusBar_Panel1.Spring = True
        Me._sbStatusBar_Panel1.Text = "Nessuna gara aperta. Selezionare 'Nuovo' o 'Apri'."
        Me._sbStatusBar_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._sbStatusBar_Panel1.ToolTipText = "Stato gara"
        'sbErrori
        Me.sbErrori.AutoSize = False
        Me.sbErrori.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.sbErrori.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
    End Sub
#End Region

End Class
