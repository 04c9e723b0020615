Imports System.ComponentModel
Imports System.IO
Imports Obterex.Engine
Imports SourceGrid
Imports System.IO.Ports
Imports System.Xml
Imports System.Net.Sockets
Imports OirDevice = Obterex.Engine.OirEngine.OirDevice

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "INIZIALIZZAZIONE"
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.sbErrori.Image = Global.Obterex.My.Resources.Resources.Danger
        Me.sbErrori.Margin = New System.Windows.Forms.Padding(0)
        Me.sbErrori.Name = "sbErrori"
        Me.sbErrori.Size = New System.Drawing.Size(33, 25)
        Me.sbErrori.Text = "0"
        Me.sbErrori.ToolTipText = "Errori"
        Me.sbErrori.Visible = False
        Me.sbWarning.AutoSize = False
        Me.sbWarning.BackColor = System.Drawing.SystemColors.Control
        Me.sbWarning.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sbWarning.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sbWarning.Image = Global.Obterex.My.Resources.Resources.Warning
        Me.sbWarning.Margin = New System.Windows.Forms.Padding(0)
        Me.sbWarning.Name = "sbWarning"
        Me.sbWarning.Size = New System.Drawing.Size(33, 25)
        Me.sbWarning.Text = "0"
        Me.sbWarning.ToolTipText = "Warning"
        Me.sbWarning.Visible = False
        Me.sbInfo.AutoSize = False
        Me.sbInfo.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.sbInfo.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.sbInfo.Image = Global.Obterex.My.Resources.Resources.Info
        Me.sbInfo.Margin = New System.Windows.Forms.Padding(0)
        Me.sbInfo.Name = "sbInfo"
        Me.sbInfo.Size = New System.Drawing.Size(33, 25)
        Me.sbInfo.Text = "0"
        Me.sbInfo.ToolTipText = "Info"
        Me.sbInfo.Visible = False
        Me._sbStatusBar_Panel3.AutoSize = False
        Me._sbStatusBar_Panel3.BackColor = System.Drawing.SystemColors.Control
        Me._sbStatusBar_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._sbStatusBar_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel3.Name = "_sbStatusBar_Panel3"
        Me._sbStatusBar_Panel3.Size = New System.Drawing.Size(20, 25)
        Me._sbStatusBar_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._sbStatusBar_Panel3.ToolTipText = "File Modificato"
        Me._sbStatusBar_Panel4.AutoSize = False
        Me._sbStatusBar_Panel4.BackColor = System.Drawing.SystemColors.Control
        Me._sbStatusBar_Panel4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._sbStatusBar_Panel4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel4.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel4.Name = "_sbStatusBar_Panel4"
        Me._sbStatusBar_Panel4.Size = New System.Drawing.Size(96, 25)
        Me._sbStatusBar_Panel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me._sbStatusBar_Panel5.AutoSize = False
        Me._sbStatusBar_Panel5.BackColor = System.Drawing.SystemColors.Control
        Me._sbStatusBar_Panel5.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._sbStatusBar_Panel5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._sbStatusBar_Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me._sbStatusBar_Panel5.Name = "_sbStatusBar_Panel5"
        Me._sbStatusBar_Panel5.Size = New System.Drawing.Size(96, 25)
        Me._sbStatusBar_Panel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TimerTime.Enabled = True
        Me.TimerTime.Interval = 30000
        '
        'MenuMD
        '
        Me.MenuMD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.MnuMDEvento, Me.MnuMDGare, Me.mnuMDStampe, Me.MnuMDImporta, Me.MnuEsportaMD, Me.MnuMDUtilita, Me.MnuMDElencoAtleti, Me.mnuMDOpzioni, Me.MnuMDHelp, Me.mnuMDDebug})
        Me.MenuMD.Location = New System.Drawing.Point(0, 0)
        Me.MenuMD.Name = "MenuMD"
        Me.MenuMD.Size = New System.Drawing.Size(799, 24)
        Me.MenuMD.TabIndex = 4
        Me.MenuMD.Text = "MenuMD"
        Me.MenuMD.Visible = False
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMDFileNuovo, Me.MnuMDFileApri, Me.ToolStripSeparator1, Me.MnuMDFileSalva, Me.MnuMDFileSalvaCon, Me.ToolStripSeparator2, Me.MnuMDFileRecente, Me.ToolStripSeparator3, Me.MnuMDFileEsci})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'MnuMDFileNuovo
        '
        Me.MnuMDFileNuovo.Image = CType(resources.GetObject("MnuMDFileNuovo.Image"), System.Drawing.Image)
        Me.MnuMDFileNuovo.Name = "MnuMDFileNuovo"
        Me.MnuMDFileNuovo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.MnuMDFileNuovo.Size = New System.Drawing.Size(167, 22)
        Me.MnuMDFileNuovo.Text = "Nu&ovo"
        '
        'MnuMDFileApri
        '
        Me.MnuMDFileApri.Image = CType(resources.GetObject("MnuMDFileApri.Image"), System.Drawing.Image)
        Me.MnuMDFileApri.Name = "MnuMDFileApri"
        Me.MnuMDFileApri.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MnuMDFileApri.Size = New System.Drawing.Size(167, 22)
        Me.MnuMDFileApri.Text = "&Apri..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(164, 6)
        '
        'MnuMDFileSalva
        '
        Me.MnuMDFileSalva.Image = CType(resources.GetObject("MnuMDFileSalva.Image"), System.Drawing.Image)
        Me.MnuMDFileSalva.Name = "MnuMDFileSalva"
        Me.MnuMDFileSalva.Size = New System.Drawing.Size(167, 22)
        Me.MnuMDFileSalva.Text = "&Salva"
        '
        'MnuMDFileSalvaCon
        '
        Me.MnuMDFileSalvaCon.Name = "MnuMDFileSalvaCon"
        Me.MnuMDFileSalvaCon.Size = New System.Drawing.Size(167, 22)
        Me.MnuMDFileSalvaCon.Text = "Sal&va con nome..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(164, 6)
        '
        'MnuMDFileRecente
        '
        Me.MnuMDFileRecente.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMDFileRecente1, Me.MnuMDFileRecente2, Me.MnuMDFileRecente3, Me.MnuMDFileRecente4})
        Me.MnuMDFileRecente.Name = "MnuMDFileRecente"
        Me.MnuMDFileRecente.Size = New System.Drawing.Size(167, 22)
        Me.MnuMDFileRecente.Text = "Files recenti"
        '
        'MnuMDFileRecente1
        '
        Me.MnuMDFileRecente1.Name = "MnuMDFileRecente1"
        Me.MnuMDFileRecente1.Size = New System.Drawing.Size(113, 22)
        Me.MnuMDFileRecente1.Text = "(vuoto)"
        '
        'MnuMDFileRecente2
        '
        Me.MnuMDFileRecente2.Name = "MnuMDFileRecente2"
        Me.MnuMDFileRecente2.Size = New System.Drawing.Size(113, 22)
        Me.MnuMDFileRecente2.Text = "(vuoto)"
        '
        'MnuMDFileRecente3
        '
        Me.MnuMDFileRecente3.Name = "MnuMDFileRecente3"
        Me.MnuMDFileRecente3.Size = New System.Drawing.Size(113, 22)
        Me.MnuMDFileRecente3.Text = "(vuoto)"
        '
        'MnuMDFileRecente4
        '
        Me.MnuMDFileRecente4.Name = "MnuMDFileRecente4"
        Me.MnuMDFileRecente4.Size = New System.Drawing.Size(113, 22)
        Me.MnuMDFileRecente4.Text = "(vuoto)"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(164, 6)
        '
        'MnuMDFileEsci
        '
        Me.MnuMDFileEsci.Image = CType(resources.GetObject("MnuMDFileEsci.Image"), System.Drawing.Image)
        Me.MnuMDFileEsci.Name = "MnuMDFileEsci"
        Me.MnuMDFileEsci.Size = New System.Drawing.Size(167, 22)
        Me.MnuMDFileEsci.Text = "&Esci"
        '
        'MnuMDEvento
        '
        Me.MnuMDEvento.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMDInformazioniEvento, Me.ToolStripMenuItem14, Me.mnuMDEventoNoleggi, Me.mnuMDEventoCategorie, Me.mnuMDEventoCategorieAccorpate, Me.mnuMDEventoConcorrenti, Me.mnuMDSocieta, Me.MnuMDEventoIscrizioniPerSocieta, Me.mnuMDEventoImportaIscrizioni, Me.mnuMDModificheRapide, Me.ToolStripMenuItem18, Me.mnuMDGestionePagamenti})
        Me.MnuMDEvento.Name = "MnuMDEvento"
        Me.MnuMDEvento.Size = New System.Drawing.Size(55, 20)
        Me.MnuMDEvento.Text = "&Evento"
        '
        'MnuMDInformazioniEvento
        '
        Me.MnuMDInformazioniEvento.Name = "MnuMDInformazioniEvento"
        Me.MnuMDInformazioniEvento.Size = New System.Drawing.Size(191, 22)
        Me.MnuMDInformazioniEvento.Text = "Informazioni Evento..."
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(188, 6)
        '
        'mnuMDEventoNoleggi
        '
        Me.mnuMDEventoNoleggi.Name = "mnuMDEventoNoleggi"
        Me.mnuMDEventoNoleggi.Size = New System.Drawing.Size(191, 22)
        Me.mnuMDEventoNoleggi.Text = "Quote Noleggio..."
        '
        'mnuMDEventoCategorie
        '
        Me.mnuMDEventoCategorie.Name = "mnuMDEventoCategorie"
        Me.mnuMDEventoCategorie.Size = New System.Drawing.Size(191, 22)
        Me.mnuMDEventoCategorie.Text = "Categorie..."
        '
        'mnuMDEventoCategorieAccorpate
        '
        Me.mnuMDEventoCategorieAccorpate.Name = "mnuMDEventoCategorieAccorpate"
        Me.mnuMDEventoCategorieAccorpate.Size = New System.Drawing.Size(191, 22)
        Me.mnuMDEventoCategorieAccorpate.Text = "Categorie Accorpate..."
        '
        'mnuMDEventoConcorrenti
        '
        Me.mnuMDEventoConcorrenti.Image = CType(resources.GetObject("mnuMDEventoConcorrenti.Image"), System.Drawing.Image)
        Me.mnuMDEventoConcorrenti.Name = "mnuMDEventoConcorrenti"
        Me.mnuMDEventoConcorrenti.Size = New System.Drawing.Size(191, 22)
        Me.mnuMDEventoConcorrenti.Text = "Concorrenti..."
        '
        'mnuMDSocieta
        '
        Me.mnuMDSocieta.Name = "mnuMDSocieta"
        Me.mnuMDSocieta.Size = New System.Drawing.Size(191, 22)
        Me.mnuMDSocieta.Text = "Società..."
        '
        'MnuMDEventoIscrizioniPerSocieta
        '
        Me.MnuMDEventoIscrizioniPerSocieta.Name = "MnuMDEventoIscrizioniPerSocieta"
        Me.MnuMDEventoIscrizioniPerSocieta.Size = New System.Drawing.Size(191, 22)
        Me.MnuMDEventoIscrizioniPerSocieta.Text = "Iscrizioni per società..."
        '
        'mnuMDEventoImportaIscrizioni
        '
        Me.mnuMDEventoImportaIscrizioni.Name = "mnuMDEventoImportaIscrizioni"
        Me.mnuMDEventoImportaIscrizioni.Size = New System.Drawing.Size(191, 22)
        Me.mnuMDEventoImportaIscrizioni.Text = "Importa Iscrizioni..."
        '
        'mnuMDModificheRapide
        '
        Me.mnuMDModificheRapide.Image = Global.Obterex.My.Resources.Resources.Filter_32
        Me.mnuMDModificheRapide.Name = "mnuMDModificheRapide"
        Me.mnuMDModificheRapide.Size = New System.Drawing.Size(191, 22)
        Me.mnuMDModificheRapide.Text = "Modifiche Rapide..."
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(188, 6)
        '
        'mnuMDGestionePagamenti
        '
        Me.mnuMDGestionePagamenti.Image = Global.Obterex.My.Resources.Resources.pagamenti
        Me.mnuMDGestionePagamenti.Name = "mnuMDGestionePagamenti"
        Me.mnuMDGestionePagamenti.Size = New System.Drawing.Size(191, 22)
        Me.mnuMDGestionePagamenti.Text = "Gestione Pagamenti..."
        '
        'MnuMDGare
        '
        Me.MnuMDGare.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDGareCreazione, Me.MnuMDGareApri, Me.ToolStripMenuItem20, Me.mnuMDImportaGara})
        Me.MnuMDGare.Name = "MnuMDGare"
        Me.MnuMDGare.Size = New System.Drawing.Size(43, 20)
        Me.MnuMDGare.Text = "&Gare"
        '
        'mnuMDGareCreazione
        '
        Me.mnuMDGareCreazione.Image = CType(resources.GetObject("mnuMDGareCreazione.Image"), System.Drawing.Image)
        Me.mnuMDGareCreazione.Name = "mnuMDGareCreazione"
        Me.mnuMDGareCreazione.Size = New System.Drawing.Size(153, 22)
        Me.mnuMDGareCreazione.Text = "Creazione Gare"
        '
        'MnuMDGareApri
        '
        Me.MnuMDGareApri.Image = CType(resources.GetObject("MnuMDGareApri.Image"), System.Drawing.Image)
        Me.MnuMDGareApri.Name = "MnuMDGareApri"
        Me.MnuMDGareApri.Size = New System.Drawing.Size(153, 22)
        Me.MnuMDGareApri.Text = "Apri Gara"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(150, 6)
        '
        'mnuMDImportaGara
        '
        Me.mnuMDImportaGara.Image = Global.Obterex.My.Resources.Resources.Create
        Me.mnuMDImportaGara.Name = "mnuMDImportaGara"
        Me.mnuMDImportaGara.Size = New System.Drawing.Size(153, 22)
        Me.mnuMDImportaGara.Text = "Importa Gara..."
        '
        'mnuMDStampe
        '
        Me.mnuMDStampe.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDStampeGriglie, Me.mnuMDStampeClassifiche, Me.mnuMDStampeSocieta, Me.StampeSegreteriaToolStripMenuItem, Me.mnuMDStampeDeaflympics, Me.ToolStripMenuItem12, Me.MnuMDStampeOpzioni})
        Me.mnuMDStampe.Name = "mnuMDStampe"
        Me.mnuMDStampe.Size = New System.Drawing.Size(59, 20)
        Me.mnuMDStampe.Text = "Stampe"
        '
        'mnuMDStampeGriglie
        '
        Me.mnuMDStampeGriglie.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDStampeGriglieListaIscritti, Me.mnuMDStampeGriglieGriglie, Me.mnuMDStampeGriglieSenza, Me.cmdStampaGrigliaCategoria, Me.mnuStampaGrigliePerSocieta, Me.mnuStampaGrigliePerSocietaSel})
        Me.mnuMDStampeGriglie.Name = "mnuMDStampeGriglie"
        Me.mnuMDStampeGriglie.Size = New System.Drawing.Size(169, 22)
        Me.mnuMDStampeGriglie.Text = "Griglie"
        '
        'mnuMDStampeGriglieListaIscritti
        '
        Me.mnuMDStampeGriglieListaIscritti.Name = "mnuMDStampeGriglieListaIscritti"
        Me.mnuMDStampeGriglieListaIscritti.Size = New System.Drawing.Size(211, 22)
        Me.mnuMDStampeGriglieListaIscritti.Text = "Lista Iscritti"
        '
        'mnuMDStampeGriglieGriglie
        '
        Me.mnuMDStampeGriglieGriglie.Name = "mnuMDStampeGriglieGriglie"
        Me.mnuMDStampeGriglieGriglie.Size = New System.Drawing.Size(211, 22)
        Me.mnuMDStampeGriglieGriglie.Text = "Griglie"
        '
        'mnuMDStampeGriglieSenza
        '
        Me.mnuMDStampeGriglieSenza.Name = "mnuMDStampeGriglieSenza"
        Me.mnuMDStampeGriglieSenza.Size = New System.Drawing.Size(211, 22)
        Me.mnuMDStampeGriglieSenza.Text = "Griglie (Senza Spazi Liberi)"
        '
        'cmdStampaGrigliaCategoria
        '
        Me.cmdStampaGrigliaCategoria.Name = "cmdStampaGrigliaCategoria"
        Me.cmdStampaGrigliaCategoria.Size = New System.Drawing.Size(211, 22)
        Me.cmdStampaGrigliaCategoria.Text = "Seleziona Categoria..."
        '
        'mnuStampaGrigliePerSocieta
        '
        Me.mnuStampaGrigliePerSocieta.Name = "mnuStampaGrigliePerSocieta"
        Me.mnuStampaGrigliePerSocieta.Size = New System.Drawing.Size(211, 22)
        Me.mnuStampaGrigliePerSocieta.Text = "Per Società"
        '
        'mnuStampaGrigliePerSocietaSel
        '
        Me.mnuStampaGrigliePerSocietaSel.Name = "mnuStampaGrigliePerSocietaSel"
        Me.mnuStampaGrigliePerSocietaSel.Size = New System.Drawing.Size(211, 22)
        Me.mnuStampaGrigliePerSocietaSel.Text = "Seleziona Società..."
        '
        'mnuMDStampeClassifiche
        '
        Me.mnuMDStampeClassifiche.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDStampeClassificheClassificaTempo, Me.mnuMDStampeClassificheClassificaPunti, Me.mnuMDStampeClassificheClassificaPuntiCircuito, Me.mnuMDStampeClassificaTrailo, Me.ToolStripMenuItem36, Me.mnuMDStampeClassifichePodioTempo, Me.mnuMDStampeClassifichePodioPunti, Me.ToolStripMenuItem37, Me.mnuMDStampeClassificheClassificaSocieta, Me.mnuMDStampeClassificaIstitutoGssTrailo, Me.mnuMDStampeCategorieAccorpate})
        Me.mnuMDStampeClassifiche.Name = "mnuMDStampeClassifiche"
        Me.mnuMDStampeClassifiche.Size = New System.Drawing.Size(169, 22)
        Me.mnuMDStampeClassifiche.Text = "Classifiche"
        '
        'mnuMDStampeClassificheClassificaTempo
        '
        Me.mnuMDStampeClassificheClassificaTempo.Name = "mnuMDStampeClassificheClassificaTempo"
        Me.mnuMDStampeClassificheClassificaTempo.Size = New System.Drawing.Size(221, 22)
        Me.mnuMDStampeClassificheClassificaTempo.Text = "Classifica Tempo"
        '
        'mnuMDStampeClassificheClassificaPunti
        '
        Me.mnuMDStampeClassificheClassificaPunti.Name = "mnuMDStampeClassificheClassificaPunti"
        Me.mnuMDStampeClassificheClassificaPunti.Size = New System.Drawing.Size(221, 22)
        Me.mnuMDStampeClassificheClassificaPunti.Text = "Classifica Punti"
        '
        'mnuMDStampeClassificheClassificaPuntiCircuito
        '
        Me.mnuMDStampeClassificheClassificaPuntiCircuito.Name = "mnuMDStampeClassificheClassificaPuntiCircuito"
        Me.mnuMDStampeClassificheClassificaPuntiCircuito.Size = New System.Drawing.Size(221, 22)
        Me.mnuMDStampeClassificheClassificaPuntiCircuito.Text = "Classifica Punti (Circuito)"
        '
        'mnuMDStampeClassificaTrailo
        '
        Me.mnuMDStampeClassificaTrailo.Name = "mnuMDStampeClassificaTrailo"
        Me.mnuMDStampeClassificaTrailo.Size = New System.Drawing.Size(221, 22)
        Me.mnuMDStampeClassificaTrailo.Text = "Classifica Trail-o"
        '
        'ToolStripMenuItem36
        '
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        Me.ToolStripMenuItem36.Size = New System.Drawing.Size(218, 6)
        '
        'mnuMDStampeClassifichePodioTempo
        '
        Me.mnuMDStampeClassifichePodioTempo.Name = "mnuMDStampeClassifichePodioTempo"
        Me.mnuMDStampeClassifichePodioTempo.Size = New System.Drawing.Size(221, 22)
        Me.mnuMDStampeClassifichePodioTempo.Text = "Podio Tempo"
        '
        'mnuMDStampeClassifichePodioPunti
        '
        Me.mnuMDStampeClassifichePodioPunti.Name = "mnuMDStampeClassifichePodioPunti"
        Me.mnuMDStampeClassifichePodioPunti.Size = New System.Drawing.Size(221, 22)
        Me.mnuMDStampeClassifichePodioPunti.Text = "Podio Punti"
        '
        'ToolStripMenuItem37
        '
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        Me.ToolStripMenuItem37.Size = New System.Drawing.Size(218, 6)
        '
        'mnuMDStampeClassificheClassificaSocieta
        '
        Me.mnuMDStampeClassificheClassificaSocieta.Name = "mnuMDStampeClassificheClassificaSocieta"
        Me.mnuMDStampeClassificheClassificaSocieta.Size = New System.Drawing.Size(221, 22)
        Me.mnuMDStampeClassificheClassificaSocieta.Text = "Classifica Società"
        '
        'mnuMDStampeClassificaIstitutoGssTrailo
        '
        Me.mnuMDStampeClassificaIstitutoGssTrailo.Name = "mnuMDStampeClassificaIstitutoGssTrailo"
        Me.mnuMDStampeClassificaIstitutoGssTrailo.Size = New System.Drawing.Size(221, 22)
        Me.mnuMDStampeClassificaIstitutoGssTrailo.Text = "Classifica Istituto Gss Trail-o"
        '
        'mnuMDStampeCategorieAccorpate
        '
        Me.mnuMDStampeCategorieAccorpate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDStampeAccorpateClassificheClassificaTempo, Me.mnuMDStampeAccorpateClassificheClassificaPunti, Me.mnuMDStampeAccorpateClassificheClassificaPuntiCircuito})
        Me.mnuMDStampeCategorieAccorpate.Name = "mnuMDStampeCategorieAccorpate"
        Me.mnuMDStampeCategorieAccorpate.Size = New System.Drawing.Size(221, 22)
        Me.mnuMDStampeCategorieAccorpate.Text = "Categorie Accorpate"
        '
        'mnuMDStampeAccorpateClassificheClassificaTempo
        '
        Me.mnuMDStampeAccorpateClassificheClassificaTempo.Name = "mnuMDStampeAccorpateClassificheClassificaTempo"
        Me.mnuMDStampeAccorpateClassificheClassificaTempo.Size = New System.Drawing.Size(207, 22)
        Me.mnuMDStampeAccorpateClassificheClassificaTempo.Text = "Classifica Tempo"
        '
        'mnuMDStampeAccorpateClassificheClassificaPunti
        '
        Me.mnuMDStampeAccorpateClassificheClassificaPunti.Name = "mnuMDStampeAccorpateClassificheClassificaPunti"
        Me.mnuMDStampeAccorpateClassificheClassificaPunti.Size = New System.Drawing.Size(207, 22)
        Me.mnuMDStampeAccorpateClassificheClassificaPunti.Text = "Classifica Punti"
        '
        'mnuMDStampeAccorpateClassificheClassificaPuntiCircuito
        '
        Me.mnuMDStampeAccorpateClassificheClassificaPuntiCircuito.Name = "mnuMDStampeAccorpateClassificheClassificaPuntiCircuito"
        Me.mnuMDStampeAccorpateClassificheClassificaPuntiCircuito.Size = New System.Drawing.Size(207, 22)
        Me.mnuMDStampeAccorpateClassificheClassificaPuntiCircuito.Text = "Classifica Punti (Circuito)"
        '
        'mnuMDStampeSocieta
        '
        Me.mnuMDStampeSocieta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDStampeSocietaTutte, Me.mnuMDListaIscrittiSoc, Me.mnuMDStampeSocietaSeleziona, Me.mnuMDSocietaElenco, Me.ToolStripSeparator9, Me.mnuMDSocietaRicevute})
        Me.mnuMDStampeSocieta.Name = "mnuMDStampeSocieta"
        Me.mnuMDStampeSocieta.Size = New System.Drawing.Size(169, 22)
        Me.mnuMDStampeSocieta.Text = "Stampe &Società"
        '
        'mnuMDStampeSocietaTutte
        '
        Me.mnuMDStampeSocietaTutte.Name = "mnuMDStampeSocietaTutte"
        Me.mnuMDStampeSocietaTutte.Size = New System.Drawing.Size(150, 22)
        Me.mnuMDStampeSocietaTutte.Text = "&Tutte"
        '
        'mnuMDListaIscrittiSoc
        '
        Me.mnuMDListaIscrittiSoc.Name = "mnuMDListaIscrittiSoc"
        Me.mnuMDListaIscrittiSoc.Size = New System.Drawing.Size(150, 22)
        Me.mnuMDListaIscrittiSoc.Text = "Lista Iscritti"
        '
        'mnuMDStampeSocietaSeleziona
        '
        Me.mnuMDStampeSocietaSeleziona.Name = "mnuMDStampeSocietaSeleziona"
        Me.mnuMDStampeSocietaSeleziona.Size = New System.Drawing.Size(150, 22)
        Me.mnuMDStampeSocietaSeleziona.Text = "&Seleziona..."
        '
        'mnuMDSocietaElenco
        '
        Me.mnuMDSocietaElenco.Name = "mnuMDSocietaElenco"
        Me.mnuMDSocietaElenco.Size = New System.Drawing.Size(150, 22)
        Me.mnuMDSocietaElenco.Text = "&Elenco Società"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(147, 6)
        '
        'mnuMDSocietaRicevute
        '
        Me.mnuMDSocietaRicevute.Name = "mnuMDSocietaRicevute"
        Me.mnuMDSocietaRicevute.Size = New System.Drawing.Size(150, 22)
        Me.mnuMDSocietaRicevute.Text = "Ricevute"
        '
        'StampeSegreteriaToolStripMenuItem
        '
        Me.StampeSegreteriaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDStampePettoraliNumeri, Me.mnuMDStampaPettorali5Giorni, Me.mnuDescrizionePuntiMD, Me.ToolStripMenuItem17, Me.mnuMDStampeBusteSocieta, Me.mnuMDBusteSocietaLoghi, Me.mnuMDStampaRicevuteSocieta, Me.ToolStripMenuItem34, Me.mnuMDStatisticheCategorie, Me.mnuMDStatisticheNazioni, Me.ToolStripMenuItem44, Me.mnuMDStampeSegreteriaCalleRoNoleggiateNomi})
        Me.StampeSegreteriaToolStripMenuItem.Name = "StampeSegreteriaToolStripMenuItem"
        Me.StampeSegreteriaToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.StampeSegreteriaToolStripMenuItem.Text = "Stampe Segreteria"
        '
        'mnuMDStampePettoraliNumeri
        '
        Me.mnuMDStampePettoraliNumeri.Name = "mnuMDStampePettoraliNumeri"
        Me.mnuMDStampePettoraliNumeri.Size = New System.Drawing.Size(210, 22)
        Me.mnuMDStampePettoraliNumeri.Text = "Pettorali / Numeri..."
        '
        'mnuMDStampaPettorali5Giorni
        '
        Me.mnuMDStampaPettorali5Giorni.Name = "mnuMDStampaPettorali5Giorni"
        Me.mnuMDStampaPettorali5Giorni.Size = New System.Drawing.Size(210, 22)
        Me.mnuMDStampaPettorali5Giorni.Text = "Pettorali Multidays..."
        '
        'mnuDescrizionePuntiMD
        '
        Me.mnuDescrizionePuntiMD.Name = "mnuDescrizionePuntiMD"
        Me.mnuDescrizionePuntiMD.Size = New System.Drawing.Size(210, 22)
        Me.mnuDescrizionePuntiMD.Text = "Descrizione Punti..."
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(207, 6)
        '
        'mnuMDStampeBusteSocieta
        '
        Me.mnuMDStampeBusteSocieta.Name = "mnuMDStampeBusteSocieta"
        Me.mnuMDStampeBusteSocieta.Size = New System.Drawing.Size(210, 22)
        Me.mnuMDStampeBusteSocieta.Text = "Buste Società"
        '
        'mnuMDBusteSocietaLoghi
        '
        Me.mnuMDBusteSocietaLoghi.Name = "mnuMDBusteSocietaLoghi"
        Me.mnuMDBusteSocietaLoghi.Size = New System.Drawing.Size(210, 22)
        Me.mnuMDBusteSocietaLoghi.Text = "Buste Società (Loghi)"
        '
        'mnuMDStampaRicevuteSocieta
        '
        Me.mnuMDStampaRicevuteSocieta.Name = "mnuMDStampaRicevuteSocieta"
        Me.mnuMDStampaRicevuteSocieta.Size = New System.Drawing.Size(210, 22)
        Me.mnuMDStampaRicevuteSocieta.Text = "Ricevute Società"
        '
        'ToolStripMenuItem34
        '
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        Me.ToolStripMenuItem34.Size = New System.Drawing.Size(207, 6)
        '
        'mnuMDStatisticheCategorie
        '
        Me.mnuMDStatisticheCategorie.Name = "mnuMDStatisticheCategorie"
        Me.mnuMDStatisticheCategorie.Size = New System.Drawing.Size(210, 22)
        Me.mnuMDStatisticheCategorie.Text = "Statistiche Categorie"
        '
        'mnuMDStatisticheNazioni
        '
        Me.mnuMDStatisticheNazioni.Name = "mnuMDStatisticheNazioni"
        Me.mnuMDStatisticheNazioni.Size = New System.Drawing.Size(210, 22)
        Me.mnuMDStatisticheNazioni.Text = "Statistiche Nazioni"
        '
        'ToolStripMenuItem44
        '
        Me.ToolStripMenuItem44.Name = "ToolStripMenuItem44"
        Me.ToolStripMenuItem44.Size = New System.Drawing.Size(207, 6)
        '
        'mnuMDStampeSegreteriaCalleRoNoleggiateNomi
        '
        Me.mnuMDStampeSegreteriaCalleRoNoleggiateNomi.Name = "mnuMDStampeSegreteriaCalleRoNoleggiateNomi"
        Me.mnuMDStampeSegreteriaCalleRoNoleggiateNomi.Size = New System.Drawing.Size(210, 22)
        Me.mnuMDStampeSegreteriaCalleRoNoleggiateNomi.Text = "CalleRo Noleggiate (Nomi)"
        '
        'mnuMDStampeDeaflympics
        '
        Me.mnuMDStampeDeaflympics.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStampeDeaflympicsEntryList})
        Me.mnuMDStampeDeaflympics.Name = "mnuMDStampeDeaflympics"
        Me.mnuMDStampeDeaflympics.Size = New System.Drawing.Size(169, 22)
        Me.mnuMDStampeDeaflympics.Text = "ORIS"
        '
        'mnuStampeDeaflympicsEntryList
        '
        Me.mnuStampeDeaflympicsEntryList.Name = "mnuStampeDeaflympicsEntryList"
        Me.mnuStampeDeaflympicsEntryList.Size = New System.Drawing.Size(122, 22)
        Me.mnuStampeDeaflympicsEntryList.Text = "Entry List"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(166, 6)
        '
        'MnuMDStampeOpzioni
        '
        Me.MnuMDStampeOpzioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMDStampeOpzioniUnaCategoriaPerFoglio})
        Me.MnuMDStampeOpzioni.Name = "MnuMDStampeOpzioni"
        Me.MnuMDStampeOpzioni.Size = New System.Drawing.Size(169, 22)
        Me.MnuMDStampeOpzioni.Text = "Opzioni"
        '
        'MnuMDStampeOpzioniUnaCategoriaPerFoglio
        '
        Me.MnuMDStampeOpzioniUnaCategoriaPerFoglio.Checked = True
        Me.MnuMDStampeOpzioniUnaCategoriaPerFoglio.CheckOnClick = True
        Me.MnuMDStampeOpzioniUnaCategoriaPerFoglio.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MnuMDStampeOpzioniUnaCategoriaPerFoglio.Name = "MnuMDStampeOpzioniUnaCategoriaPerFoglio"
        Me.MnuMDStampeOpzioniUnaCategoriaPerFoglio.Size = New System.Drawing.Size(243, 22)
        Me.MnuMDStampeOpzioniUnaCategoriaPerFoglio.Text = "Stampa una categoria per foglio"
        '
        'MnuMDImporta
        '
        Me.MnuMDImporta.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMDImportaIof, Me.mnuMDImpostaFiso, Me.mnuMDImportaExcel, Me.OrienteeringOnlineToolStripMenuItem})
        Me.MnuMDImporta.Name = "MnuMDImporta"
        Me.MnuMDImporta.Size = New System.Drawing.Size(61, 20)
        Me.MnuMDImporta.Text = "Importa"
        '
        'MnuMDImportaIof
        '
        Me.MnuMDImportaIof.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMDImportaIofIscrizioni})
        Me.MnuMDImportaIof.Image = Global.Obterex.My.Resources.Resources.Iof
        Me.MnuMDImportaIof.Name = "MnuMDImportaIof"
        Me.MnuMDImportaIof.Size = New System.Drawing.Size(178, 22)
        Me.MnuMDImportaIof.Text = "Iof"
        '
        'MnuMDImportaIofIscrizioni
        '
        Me.MnuMDImportaIofIscrizioni.Name = "MnuMDImportaIofIscrizioni"
        Me.MnuMDImportaIofIscrizioni.Size = New System.Drawing.Size(146, 22)
        Me.MnuMDImportaIofIscrizioni.Text = "Iscrizioni (3.0)"
        '
        'mnuMDImpostaFiso
        '
        Me.mnuMDImpostaFiso.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDFisoIscrizioniXml, Me.mnuMDImportaIscrizioniInternet})
        Me.mnuMDImpostaFiso.Image = CType(resources.GetObject("mnuMDImpostaFiso.Image"), System.Drawing.Image)
        Me.mnuMDImpostaFiso.Name = "mnuMDImpostaFiso"
        Me.mnuMDImpostaFiso.Size = New System.Drawing.Size(178, 22)
        Me.mnuMDImpostaFiso.Text = "Fiso"
        '
        'mnuMDFisoIscrizioniXml
        '
        Me.mnuMDFisoIscrizioniXml.Name = "mnuMDFisoIscrizioniXml"
        Me.mnuMDFisoIscrizioniXml.Size = New System.Drawing.Size(172, 22)
        Me.mnuMDFisoIscrizioniXml.Text = "Iscrizioni (xml)"
        '
        'mnuMDImportaIscrizioniInternet
        '
        Me.mnuMDImportaIscrizioniInternet.Name = "mnuMDImportaIscrizioniInternet"
        Me.mnuMDImportaIscrizioniInternet.Size = New System.Drawing.Size(172, 22)
        Me.mnuMDImportaIscrizioniInternet.Text = "Iscrizioni (internet)"
        '
        'mnuMDImportaExcel
        '
        Me.mnuMDImportaExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDImportaExcelIscrizioni, Me.mnuMDImportaExcelTuttiIDati})
        Me.mnuMDImportaExcel.Image = Global.Obterex.My.Resources.Resources.file_xls2
        Me.mnuMDImportaExcel.Name = "mnuMDImportaExcel"
        Me.mnuMDImportaExcel.Size = New System.Drawing.Size(178, 22)
        Me.mnuMDImportaExcel.Text = "Excel"
        '
        'mnuMDImportaExcelIscrizioni
        '
        Me.mnuMDImportaExcelIscrizioni.Name = "mnuMDImportaExcelIscrizioni"
        Me.mnuMDImportaExcelIscrizioni.Size = New System.Drawing.Size(137, 22)
        Me.mnuMDImportaExcelIscrizioni.Text = "Iscrizioni..."
        '
        'mnuMDImportaExcelTuttiIDati
        '
        Me.mnuMDImportaExcelTuttiIDati.Name = "mnuMDImportaExcelTuttiIDati"
        Me.mnuMDImportaExcelTuttiIDati.Size = New System.Drawing.Size(137, 22)
        Me.mnuMDImportaExcelTuttiIDati.Text = "Tutti i dati..."
        '
        'OrienteeringOnlineToolStripMenuItem
        '
        Me.OrienteeringOnlineToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOOLXmlInternetMD, Me.mnuOOLXmlMD, Me.mnuOOLXlsMD})
        Me.OrienteeringOnlineToolStripMenuItem.Image = Global.Obterex.My.Resources.Resources.OOL16
        Me.OrienteeringOnlineToolStripMenuItem.Name = "OrienteeringOnlineToolStripMenuItem"
        Me.OrienteeringOnlineToolStripMenuItem.Size = New System.Drawing.Size(178, 22)
        Me.OrienteeringOnlineToolStripMenuItem.Text = "Orienteering Online"
        '
        'mnuOOLXmlInternetMD
        '
        Me.mnuOOLXmlInternetMD.Name = "mnuOOLXmlInternetMD"
        Me.mnuOOLXmlInternetMD.Size = New System.Drawing.Size(147, 22)
        Me.mnuOOLXmlInternetMD.Text = "Xml (internet)"
        '
        'mnuOOLXmlMD
        '
        Me.mnuOOLXmlMD.Name = "mnuOOLXmlMD"
        Me.mnuOOLXmlMD.Size = New System.Drawing.Size(147, 22)
        Me.mnuOOLXmlMD.Text = "Xml"
        '
        'mnuOOLXlsMD
        '
        Me.mnuOOLXlsMD.Name = "mnuOOLXlsMD"
        Me.mnuOOLXlsMD.Size = New System.Drawing.Size(147, 22)
        Me.mnuOOLXlsMD.Text = "Xls"
        '
        'MnuEsportaMD
        '
        Me.MnuEsportaMD.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuEsportaMDRicalcolaClassifiche, Me.ToolStripMenuItem15, Me.MnuEsportaMDExcel, Me.MnuMDEsportaPdf, Me.mnuMDEsportaFiso, Me.mnuEsportaMDObterex})
        Me.MnuEsportaMD.Name = "MnuEsportaMD"
        Me.MnuEsportaMD.Size = New System.Drawing.Size(58, 20)
        Me.MnuEsportaMD.Text = "Es&porta"
        '
        'MnuEsportaMDRicalcolaClassifiche
        '
        Me.MnuEsportaMDRicalcolaClassifiche.Name = "MnuEsportaMDRicalcolaClassifiche"
        Me.MnuEsportaMDRicalcolaClassifiche.Size = New System.Drawing.Size(180, 22)
        Me.MnuEsportaMDRicalcolaClassifiche.Text = "Ricalcola Classifiche"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(177, 6)
        '
        'MnuEsportaMDExcel
        '
        Me.MnuEsportaMDExcel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDQuoteElencoSocieta, Me.mnuMDElencoSocietaQuote, Me.ToolStripMenuItem32, Me.MnuEsportaMDExcelClassificaTempo, Me.MnuEsportaMDExcelClassificaPunti, Me.MnuEsportaMDExcelClassificaPuntiCircuito, Me.ToolStripMenuItem31, Me.mnuMDClassificaSocietaExcel, Me.ToolStripMenuItem35, Me.mnuMDExcelPersonalizzato})
        Me.MnuEsportaMDExcel.Image = CType(resources.GetObject("MnuEsportaMDExcel.Image"), System.Drawing.Image)
        Me.MnuEsportaMDExcel.Name = "MnuEsportaMDExcel"
        Me.MnuEsportaMDExcel.Size = New System.Drawing.Size(180, 22)
        Me.MnuEsportaMDExcel.Text = "Formato Excel"
        '
        'mnuMDQuoteElencoSocieta
        '
        Me.mnuMDQuoteElencoSocieta.Name = "mnuMDQuoteElencoSocieta"
        Me.mnuMDQuoteElencoSocieta.Size = New System.Drawing.Size(261, 22)
        Me.mnuMDQuoteElencoSocieta.Text = "Elenco Società (Quote Multidays)"
        '
        'mnuMDElencoSocietaQuote
        '
        Me.mnuMDElencoSocietaQuote.Name = "mnuMDElencoSocietaQuote"
        Me.mnuMDElencoSocietaQuote.Size = New System.Drawing.Size(261, 22)
        Me.mnuMDElencoSocietaQuote.Text = "Elenco Società (Quote singole gare)"
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(258, 6)
        '
        'MnuEsportaMDExcelClassificaTempo
        '
        Me.MnuEsportaMDExcelClassificaTempo.Name = "MnuEsportaMDExcelClassificaTempo"
        Me.MnuEsportaMDExcelClassificaTempo.Size = New System.Drawing.Size(261, 22)
        Me.MnuEsportaMDExcelClassificaTempo.Text = "Classifica Tempo"
        '
        'MnuEsportaMDExcelClassificaPunti
        '
        Me.MnuEsportaMDExcelClassificaPunti.Name = "MnuEsportaMDExcelClassificaPunti"
        Me.MnuEsportaMDExcelClassificaPunti.Size = New System.Drawing.Size(261, 22)
        Me.MnuEsportaMDExcelClassificaPunti.Text = "Classifica Punti"
        '
        'MnuEsportaMDExcelClassificaPuntiCircuito
        '
        Me.MnuEsportaMDExcelClassificaPuntiCircuito.Name = "MnuEsportaMDExcelClassificaPuntiCircuito"
        Me.MnuEsportaMDExcelClassificaPuntiCircuito.Size = New System.Drawing.Size(261, 22)
        Me.MnuEsportaMDExcelClassificaPuntiCircuito.Text = "Classifica Punti (Circuito)"
        '
        'ToolStripMenuItem31
        '
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        Me.ToolStripMenuItem31.Size = New System.Drawing.Size(258, 6)
        '
        'mnuMDClassificaSocietaExcel
        '
        Me.mnuMDClassificaSocietaExcel.Name = "mnuMDClassificaSocietaExcel"
        Me.mnuMDClassificaSocietaExcel.Size = New System.Drawing.Size(261, 22)
        Me.mnuMDClassificaSocietaExcel.Text = "Classifica Società"
        '
        'ToolStripMenuItem35
        '
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        Me.ToolStripMenuItem35.Size = New System.Drawing.Size(258, 6)
        '
        'mnuMDExcelPersonalizzato
        '
        Me.mnuMDExcelPersonalizzato.Name = "mnuMDExcelPersonalizzato"
        Me.mnuMDExcelPersonalizzato.Size = New System.Drawing.Size(261, 22)
        Me.mnuMDExcelPersonalizzato.Text = "Esportazione Personalizzata..."
        '
        'MnuMDEsportaPdf
        '
        Me.MnuMDEsportaPdf.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDEsportaPDFListaIscritti, Me.mnuMDPdfGriglie, Me.ToolStripMenuItem27, Me.MnuMDEsportaPdfTempo, Me.MnuMDEsportaPdfPunti, Me.ToolStripMenuItem26, Me.mnuMDPDFPodioTempo, Me.mnuMDPDFPodioPunti, Me.ToolStripMenuItem30, Me.mnuMDPDFClassificaSocieta})
        Me.MnuMDEsportaPdf.Image = Global.Obterex.My.Resources.Resources.PDF
        Me.MnuMDEsportaPdf.Name = "MnuMDEsportaPdf"
        Me.MnuMDEsportaPdf.Size = New System.Drawing.Size(180, 22)
        Me.MnuMDEsportaPdf.Text = "Formato Pdf"
        '
        'mnuMDEsportaPDFListaIscritti
        '
        Me.mnuMDEsportaPDFListaIscritti.Name = "mnuMDEsportaPDFListaIscritti"
        Me.mnuMDEsportaPDFListaIscritti.Size = New System.Drawing.Size(164, 22)
        Me.mnuMDEsportaPDFListaIscritti.Text = "Lista Iscritti"
        '
        'mnuMDPdfGriglie
        '
        Me.mnuMDPdfGriglie.Name = "mnuMDPdfGriglie"
        Me.mnuMDPdfGriglie.Size = New System.Drawing.Size(164, 22)
        Me.mnuMDPdfGriglie.Text = "Griglie"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(161, 6)
        '
        'MnuMDEsportaPdfTempo
        '
        Me.MnuMDEsportaPdfTempo.Name = "MnuMDEsportaPdfTempo"
        Me.MnuMDEsportaPdfTempo.Size = New System.Drawing.Size(164, 22)
        Me.MnuMDEsportaPdfTempo.Text = "Classifica Tempo"
        '
        'MnuMDEsportaPdfPunti
        '
        Me.MnuMDEsportaPdfPunti.Name = "MnuMDEsportaPdfPunti"
        Me.MnuMDEsportaPdfPunti.Size = New System.Drawing.Size(164, 22)
        Me.MnuMDEsportaPdfPunti.Text = "Classifica Punti"
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(161, 6)
        '
        'mnuMDPDFPodioTempo
        '
        Me.mnuMDPDFPodioTempo.Name = "mnuMDPDFPodioTempo"
        Me.mnuMDPDFPodioTempo.Size = New System.Drawing.Size(164, 22)
        Me.mnuMDPDFPodioTempo.Text = "Podio Tempo"
        '
        'mnuMDPDFPodioPunti
        '
        Me.mnuMDPDFPodioPunti.Name = "mnuMDPDFPodioPunti"
        Me.mnuMDPDFPodioPunti.Size = New System.Drawing.Size(164, 22)
        Me.mnuMDPDFPodioPunti.Text = "Podio Punti"
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(161, 6)
        '
        'mnuMDPDFClassificaSocieta
        '
        Me.mnuMDPDFClassificaSocieta.Name = "mnuMDPDFClassificaSocieta"
        Me.mnuMDPDFClassificaSocieta.Size = New System.Drawing.Size(164, 22)
        Me.mnuMDPDFClassificaSocieta.Text = "Classifica Società"
        '
        'mnuMDEsportaFiso
        '
        Me.mnuMDEsportaFiso.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDEsportaRisultatiGaraUnica})
        Me.mnuMDEsportaFiso.Image = CType(resources.GetObject("mnuMDEsportaFiso.Image"), System.Drawing.Image)
        Me.mnuMDEsportaFiso.Name = "mnuMDEsportaFiso"
        Me.mnuMDEsportaFiso.Size = New System.Drawing.Size(180, 22)
        Me.mnuMDEsportaFiso.Text = "Fiso"
        '
        'mnuMDEsportaRisultatiGaraUnica
        '
        Me.mnuMDEsportaRisultatiGaraUnica.Name = "mnuMDEsportaRisultatiGaraUnica"
        Me.mnuMDEsportaRisultatiGaraUnica.Size = New System.Drawing.Size(316, 22)
        Me.mnuMDEsportaRisultatiGaraUnica.Text = "Risultati Xml (Gara Unica - Solo Tempo Finale)"
        '
        'mnuEsportaMDObterex
        '
        Me.mnuEsportaMDObterex.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEsportaMDObterexLive, Me.mnuEsportaMDObterexAppAndroid, Me.mnuEsportaMDObterexRegistraEvento})
        Me.mnuEsportaMDObterex.Image = CType(resources.GetObject("mnuEsportaMDObterex.Image"), System.Drawing.Image)
        Me.mnuEsportaMDObterex.Name = "mnuEsportaMDObterex"
        Me.mnuEsportaMDObterex.Size = New System.Drawing.Size(180, 22)
        Me.mnuEsportaMDObterex.Text = "Obterex"
        '
        'mnuEsportaMDObterexLive
        '
        Me.mnuEsportaMDObterexLive.Image = CType(resources.GetObject("mnuEsportaMDObterexLive.Image"), System.Drawing.Image)
        Me.mnuEsportaMDObterexLive.Name = "mnuEsportaMDObterexLive"
        Me.mnuEsportaMDObterexLive.Size = New System.Drawing.Size(228, 22)
        Me.mnuEsportaMDObterexLive.Text = "Live"
        '
        'mnuEsportaMDObterexAppAndroid
        '
        Me.mnuEsportaMDObterexAppAndroid.Image = Global.Obterex.My.Resources.Resources.Android
        Me.mnuEsportaMDObterexAppAndroid.Name = "mnuEsportaMDObterexAppAndroid"
        Me.mnuEsportaMDObterexAppAndroid.Size = New System.Drawing.Size(228, 22)
        Me.mnuEsportaMDObterexAppAndroid.Text = "App Android"
        '
        'mnuEsportaMDObterexRegistraEvento
        '
        Me.mnuEsportaMDObterexRegistraEvento.Image = CType(resources.GetObject("mnuEsportaMDObterexRegistraEvento.Image"), System.Drawing.Image)
        Me.mnuEsportaMDObterexRegistraEvento.Name = "mnuEsportaMDObterexRegistraEvento"
        Me.mnuEsportaMDObterexRegistraEvento.Size = New System.Drawing.Size(228, 22)
        Me.mnuEsportaMDObterexRegistraEvento.Text = "Registra Evento Live (OnLine)"
        '
        'MnuMDUtilita
        '
        Me.MnuMDUtilita.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDPlugins, Me.ToolStripMenuItem22, Me.mnuMDRicalcolaQuote, Me.mnuMDSpostaQuote, Me.mnuMDCopiaFileGara, Me.mnuMDCalleRoANoleggio, Me.mnuMDRiassegnaPettorali, Me.mnuMDPettoraliDisponibili, Me.mnuMDUtilitaWebServer, Me.mnuMDUtilitaEstraiGiuriaGara})
        Me.MnuMDUtilita.Name = "MnuMDUtilita"
        Me.MnuMDUtilita.Size = New System.Drawing.Size(50, 20)
        Me.MnuMDUtilita.Text = "Utilità"
        '
        'mnuMDPlugins
        '
        Me.mnuMDPlugins.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDPluginsConfigurazionePlugins, Me.mnuMDPluginsSeparetor})
        Me.mnuMDPlugins.Image = Global.Obterex.My.Resources.Resources._681
        Me.mnuMDPlugins.Name = "mnuMDPlugins"
        Me.mnuMDPlugins.Size = New System.Drawing.Size(186, 22)
        Me.mnuMDPlugins.Text = "Plugins"
        '
        'mnuMDPluginsConfigurazionePlugins
        '
        Me.mnuMDPluginsConfigurazionePlugins.Name = "mnuMDPluginsConfigurazionePlugins"
        Me.mnuMDPluginsConfigurazionePlugins.Size = New System.Drawing.Size(164, 22)
        Me.mnuMDPluginsConfigurazionePlugins.Text = "Configurazione..."
        '
        'mnuMDPluginsSeparetor
        '
        Me.mnuMDPluginsSeparetor.Name = "mnuMDPluginsSeparetor"
        Me.mnuMDPluginsSeparetor.Size = New System.Drawing.Size(161, 6)
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(183, 6)
        '
        'mnuMDRicalcolaQuote
        '
        Me.mnuMDRicalcolaQuote.Image = Global.Obterex.My.Resources.Resources.Accounting
        Me.mnuMDRicalcolaQuote.Name = "mnuMDRicalcolaQuote"
        Me.mnuMDRicalcolaQuote.Size = New System.Drawing.Size(186, 22)
        Me.mnuMDRicalcolaQuote.Text = "Ricalcola Quote..."
        '
        'mnuMDSpostaQuote
        '
        Me.mnuMDSpostaQuote.Name = "mnuMDSpostaQuote"
        Me.mnuMDSpostaQuote.Size = New System.Drawing.Size(186, 22)
        Me.mnuMDSpostaQuote.Text = "Sposta Quote..."
        '
        'mnuMDCopiaFileGara
        '
        Me.mnuMDCopiaFileGara.Image = Global.Obterex.My.Resources.Resources.Copy
        Me.mnuMDCopiaFileGara.Name = "mnuMDCopiaFileGara"
        Me.mnuMDCopiaFileGara.Size = New System.Drawing.Size(186, 22)
        Me.mnuMDCopiaFileGara.Text = "Copia File Gara..."
        '
        'mnuMDCalleRoANoleggio
        '
        Me.mnuMDCalleRoANoleggio.Image = Global.Obterex.My.Resources.Resources.CalleroNol
        Me.mnuMDCalleRoANoleggio.Name = "mnuMDCalleRoANoleggio"
        Me.mnuMDCalleRoANoleggio.Size = New System.Drawing.Size(186, 22)
        Me.mnuMDCalleRoANoleggio.Text = "CalleRo a noleggio..."
        '
        'mnuMDRiassegnaPettorali
        '
        Me.mnuMDRiassegnaPettorali.Name = "mnuMDRiassegnaPettorali"
        Me.mnuMDRiassegnaPettorali.Size = New System.Drawing.Size(186, 22)
        Me.mnuMDRiassegnaPettorali.Text = "Riassegna Pettorali..."
        '
        'mnuMDPettoraliDisponibili
        '
        Me.mnuMDPettoraliDisponibili.Name = "mnuMDPettoraliDisponibili"
        Me.mnuMDPettoraliDisponibili.Size = New System.Drawing.Size(186, 22)
        Me.mnuMDPettoraliDisponibili.Text = "Pettorali Disponibili..."
        '
        'mnuMDUtilitaWebServer
        '
        Me.mnuMDUtilitaWebServer.Image = CType(resources.GetObject("mnuMDUtilitaWebServer.Image"), System.Drawing.Image)
        Me.mnuMDUtilitaWebServer.Name = "mnuMDUtilitaWebServer"
        Me.mnuMDUtilitaWebServer.Size = New System.Drawing.Size(186, 22)
        Me.mnuMDUtilitaWebServer.Text = "Stato WebServer..."
        '
        'mnuMDUtilitaEstraiGiuriaGara
        '
        Me.mnuMDUtilitaEstraiGiuriaGara.Image = CType(resources.GetObject("mnuMDUtilitaEstraiGiuriaGara.Image"), System.Drawing.Image)
        Me.mnuMDUtilitaEstraiGiuriaGara.Name = "mnuMDUtilitaEstraiGiuriaGara"
        Me.mnuMDUtilitaEstraiGiuriaGara.Size = New System.Drawing.Size(186, 22)
        Me.mnuMDUtilitaEstraiGiuriaGara.Text = "Giuria di Gara..."
        '
        'MnuMDElencoAtleti
        '
        Me.MnuMDElencoAtleti.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMDElencoAlteti, Me.MnuMDElencoSocieta, Me.MnuMDElencoNazioni, Me.MnuMDElencoListeBase, Me.MnuMDElenchiUtilita})
        Me.MnuMDElencoAtleti.Name = "MnuMDElencoAtleti"
        Me.MnuMDElencoAtleti.Size = New System.Drawing.Size(57, 20)
        Me.MnuMDElencoAtleti.Text = "E&lenchi"
        '
        'MnuMDElencoAlteti
        '
        Me.MnuMDElencoAlteti.Name = "MnuMDElencoAlteti"
        Me.MnuMDElencoAlteti.Size = New System.Drawing.Size(161, 22)
        Me.MnuMDElencoAlteti.Text = "Elenco &Atleti..."
        '
        'MnuMDElencoSocieta
        '
        Me.MnuMDElencoSocieta.Name = "MnuMDElencoSocieta"
        Me.MnuMDElencoSocieta.Size = New System.Drawing.Size(161, 22)
        Me.MnuMDElencoSocieta.Text = "Elenco &Società..."
        '
        'MnuMDElencoNazioni
        '
        Me.MnuMDElencoNazioni.Name = "MnuMDElencoNazioni"
        Me.MnuMDElencoNazioni.Size = New System.Drawing.Size(161, 22)
        Me.MnuMDElencoNazioni.Text = "Elenco &Nazioni..."
        '
        'MnuMDElencoListeBase
        '
        Me.MnuMDElencoListeBase.Name = "MnuMDElencoListeBase"
        Me.MnuMDElencoListeBase.Size = New System.Drawing.Size(161, 22)
        Me.MnuMDElencoListeBase.Text = "Liste Base..."
        '
        'MnuMDElenchiUtilita
        '
        Me.MnuMDElenchiUtilita.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMDElencoEsporta, Me.MnuMDElencoImporta, Me.MnuMDElencoResetElenchi})
        Me.MnuMDElenchiUtilita.Name = "MnuMDElenchiUtilita"
        Me.MnuMDElenchiUtilita.Size = New System.Drawing.Size(161, 22)
        Me.MnuMDElenchiUtilita.Text = "Utilità Elenchi"
        '
        'MnuMDElencoEsporta
        '
        Me.MnuMDElencoEsporta.Name = "MnuMDElencoEsporta"
        Me.MnuMDElencoEsporta.Size = New System.Drawing.Size(166, 22)
        Me.MnuMDElencoEsporta.Text = "Esporta Elenchi..."
        '
        'MnuMDElencoImporta
        '
        Me.MnuMDElencoImporta.Name = "MnuMDElencoImporta"
        Me.MnuMDElencoImporta.Size = New System.Drawing.Size(166, 22)
        Me.MnuMDElencoImporta.Text = "Importa Elenchi..."
        '
        'MnuMDElencoResetElenchi
        '
        Me.MnuMDElencoResetElenchi.Name = "MnuMDElencoResetElenchi"
        Me.MnuMDElencoResetElenchi.Size = New System.Drawing.Size(166, 22)
        Me.MnuMDElencoResetElenchi.Text = "Reset Elenchi"
        '
        'mnuMDOpzioni
        '
        Me.mnuMDOpzioni.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDOpzioniImpostazioni, Me.mnuMDOpzioniLingua, Me.ToolStripMenuItem28, Me.mnuMDOpzioniImmagini, Me.mnuMDOpzioniImpostazioniOris})
        Me.mnuMDOpzioni.Name = "mnuMDOpzioni"
        Me.mnuMDOpzioni.Size = New System.Drawing.Size(60, 20)
        Me.mnuMDOpzioni.Text = "Opzioni"
        '
        'mnuMDOpzioniImpostazioni
        '
        Me.mnuMDOpzioniImpostazioni.Image = Global.Obterex.My.Resources.Resources.Setup
        Me.mnuMDOpzioniImpostazioni.Name = "mnuMDOpzioniImpostazioni"
        Me.mnuMDOpzioniImpostazioni.Size = New System.Drawing.Size(175, 22)
        Me.mnuMDOpzioniImpostazioni.Text = "Impostazioni"
        '
        'mnuMDOpzioniLingua
        '
        Me.mnuMDOpzioniLingua.Image = CType(resources.GetObject("mnuMDOpzioniLingua.Image"), System.Drawing.Image)
        Me.mnuMDOpzioniLingua.Name = "mnuMDOpzioniLingua"
        Me.mnuMDOpzioniLingua.Size = New System.Drawing.Size(175, 22)
        Me.mnuMDOpzioniLingua.Text = "Lingua (Language)"
        '
        'ToolStripMenuItem28
        '
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        Me.ToolStripMenuItem28.Size = New System.Drawing.Size(172, 6)
        '
        'mnuMDOpzioniImmagini
        '
        Me.mnuMDOpzioniImmagini.Name = "mnuMDOpzioniImmagini"
        Me.mnuMDOpzioniImmagini.Size = New System.Drawing.Size(175, 22)
        Me.mnuMDOpzioniImmagini.Text = "Immagini"
        '
        'mnuMDOpzioniImpostazioniOris
        '
        Me.mnuMDOpzioniImpostazioniOris.Name = "mnuMDOpzioniImpostazioniOris"
        Me.mnuMDOpzioniImpostazioniOris.Size = New System.Drawing.Size(175, 22)
        Me.mnuMDOpzioniImpostazioniOris.Text = "Impostazioni Oris..."
        '
        'MnuMDHelp
        '
        Me.MnuMDHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MnuMDHelpGuida, Me.ToolStripSeparator4, Me.MnuMDHelpContribuisci, Me.MnuMDHelpAttivazione, Me.mnuMDAttivazioneModuli, Me.MnuMDHelpFeedback, Me.MnuMDHelpAggiornamenti, Me.ToolStripSeparator5, Me.MnuMDHelpAbout})
        Me.MnuMDHelp.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.MnuMDHelp.Name = "MnuMDHelp"
        Me.MnuMDHelp.Size = New System.Drawing.Size(24, 20)
        Me.MnuMDHelp.Text = "&?"
        '
        'MnuMDHelpGuida
        '
        Me.MnuMDHelpGuida.Image = CType(resources.GetObject("MnuMDHelpGuida.Image"), System.Drawing.Image)
        Me.MnuMDHelpGuida.Name = "MnuMDHelpGuida"
        Me.MnuMDHelpGuida.Size = New System.Drawing.Size(235, 22)
        Me.MnuMDHelpGuida.Text = "&Guida"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(232, 6)
        '
        'MnuMDHelpContribuisci
        '
        Me.MnuMDHelpContribuisci.Image = CType(resources.GetObject("MnuMDHelpContribuisci.Image"), System.Drawing.Image)
        Me.MnuMDHelpContribuisci.Name = "MnuMDHelpContribuisci"
        Me.MnuMDHelpContribuisci.Size = New System.Drawing.Size(235, 22)
        Me.MnuMDHelpContribuisci.Text = "Contribuisci"
        '
        'MnuMDHelpAttivazione
        '
        Me.MnuMDHelpAttivazione.Image = CType(resources.GetObject("MnuMDHelpAttivazione.Image"), System.Drawing.Image)
        Me.MnuMDHelpAttivazione.Name = "MnuMDHelpAttivazione"
        Me.MnuMDHelpAttivazione.Size = New System.Drawing.Size(235, 22)
        Me.MnuMDHelpAttivazione.Text = "Attivazione"
        '
        'mnuMDAttivazioneModuli
        '
        Me.mnuMDAttivazioneModuli.Name = "mnuMDAttivazioneModuli"
        Me.mnuMDAttivazioneModuli.Size = New System.Drawing.Size(235, 22)
        Me.mnuMDAttivazioneModuli.Text = "Attivazione Moduli"
        '
        'MnuMDHelpFeedback
        '
        Me.MnuMDHelpFeedback.Image = CType(resources.GetObject("MnuMDHelpFeedback.Image"), System.Drawing.Image)
        Me.MnuMDHelpFeedback.Name = "MnuMDHelpFeedback"
        Me.MnuMDHelpFeedback.Size = New System.Drawing.Size(235, 22)
        Me.MnuMDHelpFeedback.Text = "Feedback e segnalazione errori"
        '
        'MnuMDHelpAggiornamenti
        '
        Me.MnuMDHelpAggiornamenti.Image = CType(resources.GetObject("MnuMDHelpAggiornamenti.Image"), System.Drawing.Image)
        Me.MnuMDHelpAggiornamenti.Name = "MnuMDHelpAggiornamenti"
        Me.MnuMDHelpAggiornamenti.Size = New System.Drawing.Size(235, 22)
        Me.MnuMDHelpAggiornamenti.Text = "Controlla Aggiornamenti"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(232, 6)
        '
        'MnuMDHelpAbout
        '
        Me.MnuMDHelpAbout.Image = CType(resources.GetObject("MnuMDHelpAbout.Image"), System.Drawing.Image)
        Me.MnuMDHelpAbout.Name = "MnuMDHelpAbout"
        Me.MnuMDHelpAbout.Size = New System.Drawing.Size(235, 22)
        Me.MnuMDHelpAbout.Text = "&Informazioni su..."
        '
        'mnuMDDebug
        '
        Me.mnuMDDebug.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportaOOLToolStripMenuItem, Me.CodiceSocietàOOLToolStripMenuItem1, Me.PettoraliToolStripMenuItem, Me.ControlloVacantiToolStripMenuItem, Me.StatisticheNazioniToolStripMenuItem})
        Me.mnuMDDebug.Name = "mnuMDDebug"
        Me.mnuMDDebug.Size = New System.Drawing.Size(54, 20)
        Me.mnuMDDebug.Text = "Debug"
        Me.mnuMDDebug.Visible = False
        '
        'ImportaOOLToolStripMenuItem
        '
        Me.ImportaOOLToolStripMenuItem.Name = "ImportaOOLToolStripMenuItem"
        Me.ImportaOOLToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ImportaOOLToolStripMenuItem.Text = "Importa OOL"
        '
        'CodiceSocietàOOLToolStripMenuItem1
        '
        Me.CodiceSocietàOOLToolStripMenuItem1.Name = "CodiceSocietàOOLToolStripMenuItem1"
        Me.CodiceSocietàOOLToolStripMenuItem1.Size = New System.Drawing.Size(179, 22)
        Me.CodiceSocietàOOLToolStripMenuItem1.Text = "Codice Società OOL"
        '
        'PettoraliToolStripMenuItem
        '
        Me.PettoraliToolStripMenuItem.Name = "PettoraliToolStripMenuItem"
        Me.PettoraliToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.PettoraliToolStripMenuItem.Text = "Pettorali"
        '
        'ControlloVacantiToolStripMenuItem
        '
        Me.ControlloVacantiToolStripMenuItem.Name = "ControlloVacantiToolStripMenuItem"
        Me.ControlloVacantiToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ControlloVacantiToolStripMenuItem.Text = "Controllo Vacanti"
        '
        'StatisticheNazioniToolStripMenuItem
        '
        Me.StatisticheNazioniToolStripMenuItem.Name = "StatisticheNazioniToolStripMenuItem"
        Me.StatisticheNazioniToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.StatisticheNazioniToolStripMenuItem.Text = "Statistiche Nazioni"
        '
        'lblGara
        '
        Me.lblGara.AutoSize = True
        Me.lblGara.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGara.Location = New System.Drawing.Point(13, 53)
        Me.lblGara.Name = "lblGara"
        Me.lblGara.Size = New System.Drawing.Size(60, 20)
        Me.lblGara.TabIndex = 6
        Me.lblGara.Text = "lblGara"
        Me.lblGara.Visible = False
        '
        'tbMultiDays
        '
        Me.tbMultiDays.ImageList = Me.imlToolbarIcons
        Me.tbMultiDays.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbMDNuovo, Me.tbMDApri, Me.tbMDSalva, Me.ToolStripSeparator7, Me.tbMDGare, Me.tbMDApriGara, Me.ToolStripSeparator6, Me.tbMDIscrizioni, Me.ToolStripSeparator8, Me.tbMDCerca, Me.tbMDHelp})
        Me.tbMultiDays.Location = New System.Drawing.Point(0, 49)
        Me.tbMultiDays.Name = "tbMultiDays"
        Me.tbMultiDays.Size = New System.Drawing.Size(703, 25)
        Me.tbMultiDays.TabIndex = 8
        Me.tbMultiDays.Visible = False
        '
        'tbMDNuovo
        '
        Me.tbMDNuovo.AutoSize = False
        Me.tbMDNuovo.ImageIndex = 0
        Me.tbMDNuovo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbMDNuovo.Name = "tbMDNuovo"
        Me.tbMDNuovo.Size = New System.Drawing.Size(24, 22)
        Me.tbMDNuovo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbMDNuovo.ToolTipText = "Nuovo"
        '
        'tbMDApri
        '
        Me.tbMDApri.AutoSize = False
        Me.tbMDApri.ImageIndex = 1
        Me.tbMDApri.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbMDApri.Name = "tbMDApri"
        Me.tbMDApri.Size = New System.Drawing.Size(24, 22)
        Me.tbMDApri.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbMDApri.ToolTipText = "Apri"
        '
        'tbMDSalva
        '
        Me.tbMDSalva.AutoSize = False
        Me.tbMDSalva.ImageIndex = 2
        Me.tbMDSalva.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbMDSalva.Name = "tbMDSalva"
        Me.tbMDSalva.Size = New System.Drawing.Size(24, 22)
        Me.tbMDSalva.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbMDSalva.ToolTipText = "Salva"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 25)
        '
        'tbMDGare
        '
        Me.tbMDGare.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMDGare.Image = CType(resources.GetObject("tbMDGare.Image"), System.Drawing.Image)
        Me.tbMDGare.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMDGare.Name = "tbMDGare"
        Me.tbMDGare.Size = New System.Drawing.Size(23, 22)
        Me.tbMDGare.Text = "Gare"
        Me.tbMDGare.ToolTipText = "Gare"
        '
        'tbMDApriGara
        '
        Me.tbMDApriGara.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbMDApriGara.Image = CType(resources.GetObject("tbMDApriGara.Image"), System.Drawing.Image)
        Me.tbMDApriGara.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbMDApriGara.Name = "tbMDApriGara"
        Me.tbMDApriGara.Size = New System.Drawing.Size(23, 22)
        Me.tbMDApriGara.ToolTipText = "Apri Gara"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.AutoSize = False
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(24, 22)
        '
        'tbMDIscrizioni
        '
        Me.tbMDIscrizioni.AutoSize = False
        Me.tbMDIscrizioni.ImageIndex = 5
        Me.tbMDIscrizioni.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbMDIscrizioni.Name = "tbMDIscrizioni"
        Me.tbMDIscrizioni.Size = New System.Drawing.Size(24, 22)
        Me.tbMDIscrizioni.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbMDIscrizioni.ToolTipText = "Inserisci Iscrizioni"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.AutoSize = False
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(24, 22)
        '
        'tbMDCerca
        '
        Me.tbMDCerca.AutoSize = False
        Me.tbMDCerca.ImageIndex = 12
        Me.tbMDCerca.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbMDCerca.Name = "tbMDCerca"
        Me.tbMDCerca.Size = New System.Drawing.Size(24, 22)
        Me.tbMDCerca.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbMDCerca.ToolTipText = "Cerca"
        '
        'tbMDHelp
        '
        Me.tbMDHelp.AutoSize = False
        Me.tbMDHelp.ImageIndex = 13
        Me.tbMDHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbMDHelp.Name = "tbMDHelp"
        Me.tbMDHelp.Size = New System.Drawing.Size(24, 22)
        Me.tbMDHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.tbMDHelp.ToolTipText = "Help"
        '
        'TimerTest
        '
        Me.TimerTest.Interval = 120000
        '
        'TimerLic
        '
        Me.TimerLic.Interval = 60000
        '
        'TimerSave
        '
        Me.TimerSave.Interval = 300000
        '
        'TimerCertificati
        '
        Me.TimerCertificati.Enabled = True
        Me.TimerCertificati.Interval = 20000
        '
        'picLogo
        '
        Me.picLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picLogo.Location = New System.Drawing.Point(458, 149)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(329, 93)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 10
        Me.picLogo.TabStop = False
        Me.picLogo.Visible = False
        '
        'MnuEsportaIOF30GrigliaPerPartenza
        '
        Me.MnuEsportaIOF30GrigliaPerPartenza.Name = "MnuEsportaIOF30GrigliaPerPartenza"
        Me.MnuEsportaIOF30GrigliaPerPartenza.Size = New System.Drawing.Size(184, 22)
        Me.MnuEsportaIOF30GrigliaPerPartenza.Text = "Griglia (Per Partenza)"
        '
        'frmMain
        '
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(799, 279)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.tbMultiDays)
        Me.Controls.Add(Me.lblGara)
        Me.Controls.Add(Me.tbToolBar)
        Me.Controls.Add(Me.sbStatusBar)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.MenuMD)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Location = New System.Drawing.Point(11, 77)
        Me.MainMenuStrip = Me.MenuMD
        Me.Name = "frmMain"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Obterex - Gestione Gare"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.tbToolBar.ResumeLayout(False)
        Me.tbToolBar.PerformLayout()
        Me.sbStatusBar.ResumeLayout(False)
        Me.sbStatusBar.PerformLayout()
        Me.MenuMD.ResumeLayout(False)
        Me.MenuMD.PerformLayout()
        Me.tbMultiDays.ResumeLayout(False)
        Me.tbMultiDays.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region


End Class
