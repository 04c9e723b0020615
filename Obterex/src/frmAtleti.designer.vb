Partial Class frmAtleti
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAtleti))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdCerca = New System.Windows.Forms.Button()
        Me.cmdVacante = New System.Windows.Forms.Button()
        Me.cmdSI = New System.Windows.Forms.Button()
        Me.cmdApri = New System.Windows.Forms.Button()
        Me.cmdCancella = New System.Windows.Forms.Button()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.Bar = New System.Windows.Forms.ProgressBar()
        Me.cmdFiltro = New System.Windows.Forms.Button()
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.GridAtleti = New SourceGrid.DataGrid()
        Me.lblAggiungiSpaziLiberi = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.AggiungiNuovoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ApriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EliminaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FiltriToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SocietàToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpaziLiberiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MVPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.RimuoviFiltroToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControlliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PettoraliToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PercorsiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TempoPartenzaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuControlloCalleRo = New System.Windows.Forms.ToolStripMenuItem()
        Me.CategorieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtletiStessaSocietàToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AtletiGiàIscrittiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrimoPuntoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LimitiCategoriaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaxIscrizioniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuControlloOmonimi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuControlliCertificatiMedici = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ControllaTuttoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CalleRoNuoveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTessereMancanti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCompatibilitaPercorso = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuComponentiSprintRelay = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ChiudiControlloToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MnuCerca = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUtilita = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCercaTessereMancanti = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCercaTessereMancantiAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNomiTuttoMaiuscolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNomiMinuscolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainuscoloMinuscolo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTrim = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRicaricaNomiDaElenco = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRicaricaTuttiDati = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRicaricaNomeSocieta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStampaElencoVisualizzato = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuStampaStatisticheCategoriePercorsi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSalvaSocietaElenco = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSalvaAtletiNellElenco = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCreaSpaziLiberi = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuCancellaTuttiSep = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuCancellaTutti = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuConfiguraColonne = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMultidays = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMDSpostaAtleta = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSpostaTutti = New System.Windows.Forms.ToolStripMenuItem()
        Me.GridFiltro = New SourceGrid.DataGrid()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuDuplicaMD = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GridFiltro.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdCerca)
        Me.GroupBox1.Controls.Add(Me.cmdVacante)
        Me.GroupBox1.Controls.Add(Me.cmdSI)
        Me.GroupBox1.Controls.Add(Me.cmdApri)
        Me.GroupBox1.Controls.Add(Me.cmdCancella)
        Me.GroupBox1.Controls.Add(Me.cmdAggiungi)
        Me.GroupBox1.Controls.Add(Me.Bar)
        Me.GroupBox1.Controls.Add(Me.cmdFiltro)
        Me.GroupBox1.Controls.Add(Me.cmdEsci)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 322)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(734, 63)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmdCerca
        '
        Me.cmdCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCerca.Image = CType(resources.GetObject("cmdCerca.Image"), System.Drawing.Image)
        Me.cmdCerca.Location = New System.Drawing.Point(642, 14)
        Me.cmdCerca.Name = "cmdCerca"
        Me.cmdCerca.Size = New System.Drawing.Size(40, 40)
        Me.cmdCerca.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.cmdCerca, "Cerca")
        Me.cmdCerca.UseVisualStyleBackColor = True
        '
        'cmdVacante
        '
        Me.cmdVacante.Image = CType(resources.GetObject("cmdVacante.Image"), System.Drawing.Image)
        Me.cmdVacante.Location = New System.Drawing.Point(187, 14)
        Me.cmdVacante.Name = "cmdVacante"
        Me.cmdVacante.Size = New System.Drawing.Size(40, 40)
        Me.cmdVacante.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.cmdVacante, "Aggiungi Vacante")
        Me.cmdVacante.UseVisualStyleBackColor = True
        '
        'cmdSI
        '
        Me.cmdSI.Image = CType(resources.GetObject("cmdSI.Image"), System.Drawing.Image)
        Me.cmdSI.Location = New System.Drawing.Point(141, 14)
        Me.cmdSI.Name = "cmdSI"
        Me.cmdSI.Size = New System.Drawing.Size(40, 40)
        Me.cmdSI.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.cmdSI, "Iscrivi da CalleRo")
        Me.cmdSI.UseVisualStyleBackColor = True
        '
        'cmdApri
        '
        Me.cmdApri.Image = CType(resources.GetObject("cmdApri.Image"), System.Drawing.Image)
        Me.cmdApri.Location = New System.Drawing.Point(49, 14)
        Me.cmdApri.Name = "cmdApri"
        Me.cmdApri.Size = New System.Drawing.Size(40, 40)
        Me.cmdApri.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.cmdApri, "Apri")
        Me.cmdApri.UseVisualStyleBackColor = True
        '
        'cmdCancella
        '
        Me.cmdCancella.Image = CType(resources.GetObject("cmdCancella.Image"), System.Drawing.Image)
        Me.cmdCancella.Location = New System.Drawing.Point(95, 14)
        Me.cmdCancella.Name = "cmdCancella"
        Me.cmdCancella.Size = New System.Drawing.Size(40, 40)
        Me.cmdCancella.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.cmdCancella, "Elimina")
        Me.cmdCancella.UseVisualStyleBackColor = True
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Image = CType(resources.GetObject("cmdAggiungi.Image"), System.Drawing.Image)
        Me.cmdAggiungi.Location = New System.Drawing.Point(3, 14)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(40, 40)
        Me.cmdAggiungi.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.cmdAggiungi, "Aggiungi")
        Me.cmdAggiungi.UseVisualStyleBackColor = True
        '
        'Bar
        '
        Me.Bar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Bar.Location = New System.Drawing.Point(3, 6)
        Me.Bar.Name = "Bar"
        Me.Bar.Size = New System.Drawing.Size(725, 4)
        Me.Bar.TabIndex = 2
        Me.Bar.Visible = False
        '
        'cmdFiltro
        '
        Me.cmdFiltro.Image = CType(resources.GetObject("cmdFiltro.Image"), System.Drawing.Image)
        Me.cmdFiltro.Location = New System.Drawing.Point(233, 14)
        Me.cmdFiltro.Name = "cmdFiltro"
        Me.cmdFiltro.Size = New System.Drawing.Size(40, 40)
        Me.cmdFiltro.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.cmdFiltro, "Rimuovi Filtro")
        Me.cmdFiltro.UseVisualStyleBackColor = True
        Me.cmdFiltro.Visible = False
        '
        'cmdEsci
        '
        Me.cmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEsci.Image = CType(resources.GetObject("cmdEsci.Image"), System.Drawing.Image)
        Me.cmdEsci.Location = New System.Drawing.Point(688, 14)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(40, 40)
        Me.cmdEsci.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.cmdEsci, "Esci")
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'GridAtleti
        '
        Me.GridAtleti.DeleteQuestionMessage = "Are you sure to delete all the selected rows?"
        Me.GridAtleti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridAtleti.EnableSort = False
        Me.GridAtleti.FixedRows = 1
        Me.GridAtleti.Location = New System.Drawing.Point(0, 24)
        Me.GridAtleti.MinimumSize = New System.Drawing.Size(274, 274)
        Me.GridAtleti.Name = "GridAtleti"
        Me.GridAtleti.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.GridAtleti.Size = New System.Drawing.Size(734, 298)
        Me.GridAtleti.TabIndex = 0
        Me.GridAtleti.TabStop = True
        Me.GridAtleti.ToolTipText = ""
        '
        'lblAggiungiSpaziLiberi
        '
        Me.lblAggiungiSpaziLiberi.AutoSize = True
        Me.lblAggiungiSpaziLiberi.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAggiungiSpaziLiberi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblAggiungiSpaziLiberi.Location = New System.Drawing.Point(28, 29)
        Me.lblAggiungiSpaziLiberi.Name = "lblAggiungiSpaziLiberi"
        Me.lblAggiungiSpaziLiberi.Size = New System.Drawing.Size(356, 16)
        Me.lblAggiungiSpaziLiberi.TabIndex = 4
        Me.lblAggiungiSpaziLiberi.Text = "^^ Nessuno spazio libero presente - inserirlo manualmente"
        Me.lblAggiungiSpaziLiberi.Visible = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AggiungiNuovoToolStripMenuItem, Me.ApriToolStripMenuItem, Me.EliminaToolStripMenuItem, Me.FiltriToolStripMenuItem, Me.ControlliToolStripMenuItem, Me.MnuCerca, Me.mnuUtilita, Me.mnuMultidays, Me.mnuDuplicaMD})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(734, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'AggiungiNuovoToolStripMenuItem
        '
        Me.AggiungiNuovoToolStripMenuItem.Name = "AggiungiNuovoToolStripMenuItem"
        Me.AggiungiNuovoToolStripMenuItem.Size = New System.Drawing.Size(107, 20)
        Me.AggiungiNuovoToolStripMenuItem.Text = "Aggiungi &Nuovo"
        '
        'ApriToolStripMenuItem
        '
        Me.ApriToolStripMenuItem.Name = "ApriToolStripMenuItem"
        Me.ApriToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ApriToolStripMenuItem.Text = "&Apri"
        '
        'EliminaToolStripMenuItem
        '
        Me.EliminaToolStripMenuItem.Name = "EliminaToolStripMenuItem"
        Me.EliminaToolStripMenuItem.Size = New System.Drawing.Size(58, 20)
        Me.EliminaToolStripMenuItem.Text = "&Elimina"
        '
        'FiltriToolStripMenuItem
        '
        Me.FiltriToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SocietàToolStripMenuItem, Me.CategoriaToolStripMenuItem, Me.SpaziLiberiToolStripMenuItem, Me.MVPToolStripMenuItem, Me.ToolStripMenuItem1, Me.RimuoviFiltroToolStripMenuItem})
        Me.FiltriToolStripMenuItem.Name = "FiltriToolStripMenuItem"
        Me.FiltriToolStripMenuItem.Size = New System.Drawing.Size(42, 20)
        Me.FiltriToolStripMenuItem.Text = "&Filtri"
        '
        'SocietàToolStripMenuItem
        '
        Me.SocietàToolStripMenuItem.Name = "SocietàToolStripMenuItem"
        Me.SocietàToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.SocietàToolStripMenuItem.Text = "Società"
        '
        'CategoriaToolStripMenuItem
        '
        Me.CategoriaToolStripMenuItem.Name = "CategoriaToolStripMenuItem"
        Me.CategoriaToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.CategoriaToolStripMenuItem.Text = "Categoria"
        '
        'SpaziLiberiToolStripMenuItem
        '
        Me.SpaziLiberiToolStripMenuItem.Name = "SpaziLiberiToolStripMenuItem"
        Me.SpaziLiberiToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.SpaziLiberiToolStripMenuItem.Text = "Spazi Liberi"
        '
        'MVPToolStripMenuItem
        '
        Me.MVPToolStripMenuItem.Name = "MVPToolStripMenuItem"
        Me.MVPToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.MVPToolStripMenuItem.Text = "MVP"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(141, 6)
        '
        'RimuoviFiltroToolStripMenuItem
        '
        Me.RimuoviFiltroToolStripMenuItem.Name = "RimuoviFiltroToolStripMenuItem"
        Me.RimuoviFiltroToolStripMenuItem.Size = New System.Drawing.Size(144, 22)
        Me.RimuoviFiltroToolStripMenuItem.Text = "Rimuovi Filtri"
        '
        'ControlliToolStripMenuItem
        '
        Me.ControlliToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PettoraliToolStripMenuItem, Me.PercorsiToolStripMenuItem, Me.TempoPartenzaToolStripMenuItem, Me.mnuControlloCalleRo, Me.CategorieToolStripMenuItem, Me.AtletiStessaSocietàToolStripMenuItem, Me.AtletiGiàIscrittiToolStripMenuItem, Me.PrimoPuntoToolStripMenuItem, Me.LimitiCategoriaToolStripMenuItem, Me.MaxIscrizioniToolStripMenuItem, Me.mnuControlloOmonimi, Me.mnuControlliCertificatiMedici, Me.ToolStripMenuItem3, Me.ControllaTuttoToolStripMenuItem, Me.ToolStripMenuItem2, Me.CalleRoNuoveToolStripMenuItem, Me.mnuTessereMancanti, Me.mnuCompatibilitaPercorso, Me.mnuComponentiSprintRelay, Me.ToolStripMenuItem6, Me.ChiudiControlloToolStripMenuItem})
        Me.ControlliToolStripMenuItem.Name = "ControlliToolStripMenuItem"
        Me.ControlliToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.ControlliToolStripMenuItem.Text = "&Controlli"
        '
        'PettoraliToolStripMenuItem
        '
        Me.PettoraliToolStripMenuItem.Name = "PettoraliToolStripMenuItem"
        Me.PettoraliToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.PettoraliToolStripMenuItem.Text = "Pettorali"
        '
        'PercorsiToolStripMenuItem
        '
        Me.PercorsiToolStripMenuItem.Name = "PercorsiToolStripMenuItem"
        Me.PercorsiToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.PercorsiToolStripMenuItem.Text = "Percorsi e Categorie"
        '
        'TempoPartenzaToolStripMenuItem
        '
        Me.TempoPartenzaToolStripMenuItem.Name = "TempoPartenzaToolStripMenuItem"
        Me.TempoPartenzaToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.TempoPartenzaToolStripMenuItem.Text = "Tempo partenza"
        '
        'mnuControlloCalleRo
        '
        Me.mnuControlloCalleRo.Name = "mnuControlloCalleRo"
        Me.mnuControlloCalleRo.Size = New System.Drawing.Size(225, 22)
        Me.mnuControlloCalleRo.Text = "Si-Card doppie"
        '
        'CategorieToolStripMenuItem
        '
        Me.CategorieToolStripMenuItem.Name = "CategorieToolStripMenuItem"
        Me.CategorieToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CategorieToolStripMenuItem.Text = "Categorie non valida"
        '
        'AtletiStessaSocietàToolStripMenuItem
        '
        Me.AtletiStessaSocietàToolStripMenuItem.Name = "AtletiStessaSocietàToolStripMenuItem"
        Me.AtletiStessaSocietàToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.AtletiStessaSocietàToolStripMenuItem.Text = "Atleti stessa società vicini"
        '
        'AtletiGiàIscrittiToolStripMenuItem
        '
        Me.AtletiGiàIscrittiToolStripMenuItem.Name = "AtletiGiàIscrittiToolStripMenuItem"
        Me.AtletiGiàIscrittiToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.AtletiGiàIscrittiToolStripMenuItem.Text = "Atleti già iscritti"
        '
        'PrimoPuntoToolStripMenuItem
        '
        Me.PrimoPuntoToolStripMenuItem.Name = "PrimoPuntoToolStripMenuItem"
        Me.PrimoPuntoToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.PrimoPuntoToolStripMenuItem.Text = "Primo Punto"
        '
        'LimitiCategoriaToolStripMenuItem
        '
        Me.LimitiCategoriaToolStripMenuItem.Name = "LimitiCategoriaToolStripMenuItem"
        Me.LimitiCategoriaToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.LimitiCategoriaToolStripMenuItem.Text = "Limiti Categoria"
        '
        'MaxIscrizioniToolStripMenuItem
        '
        Me.MaxIscrizioniToolStripMenuItem.Name = "MaxIscrizioniToolStripMenuItem"
        Me.MaxIscrizioniToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.MaxIscrizioniToolStripMenuItem.Text = "Max Iscrizioni"
        '
        'mnuControlloOmonimi
        '
        Me.mnuControlloOmonimi.Name = "mnuControlloOmonimi"
        Me.mnuControlloOmonimi.Size = New System.Drawing.Size(225, 22)
        Me.mnuControlloOmonimi.Text = "Omonimi"
        Me.mnuControlloOmonimi.Visible = False
        '
        'mnuControlliCertificatiMedici
        '
        Me.mnuControlliCertificatiMedici.Name = "mnuControlliCertificatiMedici"
        Me.mnuControlliCertificatiMedici.Size = New System.Drawing.Size(225, 22)
        Me.mnuControlliCertificatiMedici.Text = "Certificati Medici"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(222, 6)
        '
        'ControllaTuttoToolStripMenuItem
        '
        Me.ControllaTuttoToolStripMenuItem.Name = "ControllaTuttoToolStripMenuItem"
        Me.ControllaTuttoToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ControllaTuttoToolStripMenuItem.Text = "Controlla Tutto"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(222, 6)
        '
        'CalleRoNuoveToolStripMenuItem
        '
        Me.CalleRoNuoveToolStripMenuItem.Name = "CalleRoNuoveToolStripMenuItem"
        Me.CalleRoNuoveToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.CalleRoNuoveToolStripMenuItem.Text = "Si-Card nuove"
        Me.CalleRoNuoveToolStripMenuItem.Visible = False
        '
        'mnuTessereMancanti
        '
        Me.mnuTessereMancanti.Name = "mnuTessereMancanti"
        Me.mnuTessereMancanti.Size = New System.Drawing.Size(225, 22)
        Me.mnuTessereMancanti.Text = "Tessere Mancanti"
        '
        'mnuCompatibilitaPercorso
        '
        Me.mnuCompatibilitaPercorso.Name = "mnuCompatibilitaPercorso"
        Me.mnuCompatibilitaPercorso.Size = New System.Drawing.Size(225, 22)
        Me.mnuCompatibilitaPercorso.Text = "Compatibilità Card-Percorso"
        '
        'mnuComponentiSprintRelay
        '
        Me.mnuComponentiSprintRelay.Name = "mnuComponentiSprintRelay"
        Me.mnuComponentiSprintRelay.Size = New System.Drawing.Size(225, 22)
        Me.mnuComponentiSprintRelay.Text = "Componenti Sprint Relay"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(222, 6)
        '
        'ChiudiControlloToolStripMenuItem
        '
        Me.ChiudiControlloToolStripMenuItem.Name = "ChiudiControlloToolStripMenuItem"
        Me.ChiudiControlloToolStripMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.ChiudiControlloToolStripMenuItem.Text = "Chiudi Controllo"
        '
        'MnuCerca
        '
        Me.MnuCerca.Name = "MnuCerca"
        Me.MnuCerca.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MnuCerca.Size = New System.Drawing.Size(49, 20)
        Me.MnuCerca.Text = "Cerca"
        '
        'mnuUtilita
        '
        Me.mnuUtilita.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCercaTessereMancanti, Me.mnuCercaTessereMancantiAuto, Me.mnuNomiTuttoMaiuscolo, Me.mnuNomiMinuscolo, Me.mnuMainuscoloMinuscolo, Me.mnuTrim, Me.mnuRicaricaNomiDaElenco, Me.mnuRicaricaTuttiDati, Me.mnuRicaricaNomeSocieta, Me.mnuStampaElencoVisualizzato, Me.mnuStampaStatisticheCategoriePercorsi, Me.mnuSalvaSocietaElenco, Me.mnuSalvaAtletiNellElenco, Me.ToolStripMenuItem4, Me.mnuCreaSpaziLiberi, Me.mnuCancellaTuttiSep, Me.mnuCancellaTutti, Me.ToolStripMenuItem5, Me.mnuConfiguraColonne})
        Me.mnuUtilita.Name = "mnuUtilita"
        Me.mnuUtilita.Size = New System.Drawing.Size(50, 20)
        Me.mnuUtilita.Text = "&Utilità"
        '
        'mnuCercaTessereMancanti
        '
        Me.mnuCercaTessereMancanti.Name = "mnuCercaTessereMancanti"
        Me.mnuCercaTessereMancanti.Size = New System.Drawing.Size(303, 22)
        Me.mnuCercaTessereMancanti.Text = "Cerca Tessere Mancanti"
        '
        'mnuCercaTessereMancantiAuto
        '
        Me.mnuCercaTessereMancantiAuto.Name = "mnuCercaTessereMancantiAuto"
        Me.mnuCercaTessereMancantiAuto.Size = New System.Drawing.Size(303, 22)
        Me.mnuCercaTessereMancantiAuto.Text = "Cerca Tessere Mancanti (Auto)"
        '
        'mnuNomiTuttoMaiuscolo
        '
        Me.mnuNomiTuttoMaiuscolo.Name = "mnuNomiTuttoMaiuscolo"
        Me.mnuNomiTuttoMaiuscolo.Size = New System.Drawing.Size(303, 22)
        Me.mnuNomiTuttoMaiuscolo.Text = "Cognomi Nomi in Maiuscolo"
        '
        'mnuNomiMinuscolo
        '
        Me.mnuNomiMinuscolo.Name = "mnuNomiMinuscolo"
        Me.mnuNomiMinuscolo.Size = New System.Drawing.Size(303, 22)
        Me.mnuNomiMinuscolo.Text = "Cognomi Nomi in Minuscolo"
        '
        'mnuMainuscoloMinuscolo
        '
        Me.mnuMainuscoloMinuscolo.Name = "mnuMainuscoloMinuscolo"
        Me.mnuMainuscoloMinuscolo.Size = New System.Drawing.Size(303, 22)
        Me.mnuMainuscoloMinuscolo.Text = "Cognomi in Maiuscolo, Nomi in Minuscolo"
        '
        'mnuTrim
        '
        Me.mnuTrim.Name = "mnuTrim"
        Me.mnuTrim.Size = New System.Drawing.Size(303, 22)
        Me.mnuTrim.Text = "Elimina Spazi Nei Nomi (Inizio e Fine)"
        '
        'mnuRicaricaNomiDaElenco
        '
        Me.mnuRicaricaNomiDaElenco.Name = "mnuRicaricaNomiDaElenco"
        Me.mnuRicaricaNomiDaElenco.Size = New System.Drawing.Size(303, 22)
        Me.mnuRicaricaNomiDaElenco.Text = "Ricarica Nomi Da Elenco"
        '
        'mnuRicaricaTuttiDati
        '
        Me.mnuRicaricaTuttiDati.Name = "mnuRicaricaTuttiDati"
        Me.mnuRicaricaTuttiDati.Size = New System.Drawing.Size(303, 22)
        Me.mnuRicaricaTuttiDati.Text = "Ricarica Tutti i Dati da Elenco"
        '
        'mnuRicaricaNomeSocieta
        '
        Me.mnuRicaricaNomeSocieta.Name = "mnuRicaricaNomeSocieta"
        Me.mnuRicaricaNomeSocieta.Size = New System.Drawing.Size(303, 22)
        Me.mnuRicaricaNomeSocieta.Text = "Ricarica Nome Società"
        '
        'mnuStampaElencoVisualizzato
        '
        Me.mnuStampaElencoVisualizzato.Name = "mnuStampaElencoVisualizzato"
        Me.mnuStampaElencoVisualizzato.Size = New System.Drawing.Size(303, 22)
        Me.mnuStampaElencoVisualizzato.Text = "Stampa Elenco Visualizzato"
        '
        'mnuStampaStatisticheCategoriePercorsi
        '
        Me.mnuStampaStatisticheCategoriePercorsi.Name = "mnuStampaStatisticheCategoriePercorsi"
        Me.mnuStampaStatisticheCategoriePercorsi.Size = New System.Drawing.Size(303, 22)
        Me.mnuStampaStatisticheCategoriePercorsi.Text = "Stampa Statistiche Categorie-Percorsi"
        '
        'mnuSalvaSocietaElenco
        '
        Me.mnuSalvaSocietaElenco.Name = "mnuSalvaSocietaElenco"
        Me.mnuSalvaSocietaElenco.Size = New System.Drawing.Size(303, 22)
        Me.mnuSalvaSocietaElenco.Text = "Salva Società nell'elenco"
        '
        'mnuSalvaAtletiNellElenco
        '
        Me.mnuSalvaAtletiNellElenco.Name = "mnuSalvaAtletiNellElenco"
        Me.mnuSalvaAtletiNellElenco.Size = New System.Drawing.Size(303, 22)
        Me.mnuSalvaAtletiNellElenco.Text = "Salva Atleti nell'elenco"
        Me.mnuSalvaAtletiNellElenco.Visible = False
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(300, 6)
        '
        'mnuCreaSpaziLiberi
        '
        Me.mnuCreaSpaziLiberi.Name = "mnuCreaSpaziLiberi"
        Me.mnuCreaSpaziLiberi.Size = New System.Drawing.Size(303, 22)
        Me.mnuCreaSpaziLiberi.Text = "Crea Spazi Liberi"
        '
        'mnuCancellaTuttiSep
        '
        Me.mnuCancellaTuttiSep.Name = "mnuCancellaTuttiSep"
        Me.mnuCancellaTuttiSep.Size = New System.Drawing.Size(300, 6)
        '
        'mnuCancellaTutti
        '
        Me.mnuCancellaTutti.Name = "mnuCancellaTutti"
        Me.mnuCancellaTutti.Size = New System.Drawing.Size(303, 22)
        Me.mnuCancellaTutti.Text = "Cancella Tutti"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(300, 6)
        '
        'mnuConfiguraColonne
        '
        Me.mnuConfiguraColonne.Name = "mnuConfiguraColonne"
        Me.mnuConfiguraColonne.Size = New System.Drawing.Size(303, 22)
        Me.mnuConfiguraColonne.Text = "Configura Colonne"
        '
        'mnuMultidays
        '
        Me.mnuMultidays.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuMDSpostaAtleta, Me.mnuSpostaTutti})
        Me.mnuMultidays.Name = "mnuMultidays"
        Me.mnuMultidays.Size = New System.Drawing.Size(71, 20)
        Me.mnuMultidays.Text = "Multidays"
        '
        'mnuMDSpostaAtleta
        '
        Me.mnuMDSpostaAtleta.Name = "mnuMDSpostaAtleta"
        Me.mnuMDSpostaAtleta.Size = New System.Drawing.Size(250, 22)
        Me.mnuMDSpostaAtleta.Text = "Sposta atleta nella gara principale"
        '
        'mnuSpostaTutti
        '
        Me.mnuSpostaTutti.Name = "mnuSpostaTutti"
        Me.mnuSpostaTutti.Size = New System.Drawing.Size(250, 22)
        Me.mnuSpostaTutti.Text = "Sposta tutte le iscrizioni singole"
        '
        'GridFiltro
        '
        Me.GridFiltro.Controls.Add(Me.lblAggiungiSpaziLiberi)
        Me.GridFiltro.DeleteQuestionMessage = "Are you sure to delete all the selected rows?"
        Me.GridFiltro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridFiltro.EnableSort = False
        Me.GridFiltro.FixedRows = 1
        Me.GridFiltro.Location = New System.Drawing.Point(0, 24)
        Me.GridFiltro.MinimumSize = New System.Drawing.Size(274, 274)
        Me.GridFiltro.Name = "GridFiltro"
        Me.GridFiltro.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.GridFiltro.Size = New System.Drawing.Size(734, 298)
        Me.GridFiltro.TabIndex = 0
        Me.GridFiltro.TabStop = True
        Me.GridFiltro.ToolTipText = ""
        Me.GridFiltro.Visible = False
        '
        'mnuDuplicaMD
        '
        Me.mnuDuplicaMD.Name = "mnuDuplicaMD"
        Me.mnuDuplicaMD.Size = New System.Drawing.Size(59, 20)
        Me.mnuDuplicaMD.Text = "Duplica"
        Me.mnuDuplicaMD.Visible = False
        '
        'frmAtleti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(734, 385)
        Me.Controls.Add(Me.GridAtleti)
        Me.Controls.Add(Me.GridFiltro)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(750, 423)
        Me.Name = "frmAtleti"
        Me.Text = "Gestioni Atleti"
        Me.GroupBox1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GridFiltro.ResumeLayout(False)
        Me.GridFiltro.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
