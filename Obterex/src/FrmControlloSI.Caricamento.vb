' Fills the SportIdent check form: a tree of athletes that pass a result-state filter, either flat
' or grouped by club or category, plus the detail fields and two list views for one selected
' athlete. The load handler builds the columns, combo entries and tools menu, then calls the
' refresh handler. Finding an athlete by bib or by card number loads the detail fields first and
' then the punches. The punch step picks a sequence check by race type, fills the course list from
' its result, then fills the punch list. The form fields Atleta, Percorso and LoadInProgress are
' set here as an athlete is loaded.
Imports Microsoft.VisualBasic.Compatibility
Imports Evnovo.Utils
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Partial Friend Class FrmControlloSI
    Inherits Form

    ''' <summary>
    ''' Rebuilds the tree from scratch. Parent nodes are keyed "SC" plus the club code or category
    ''' name, and athlete nodes "AT" plus MyId. Image keys name entries in the tree's image list. A
    ''' group node is added only when at least one of its athletes passes ControlloSIAtleta, so
    ''' empty groups never appear. A group icon is "Blu" if any included athlete has both
    ''' SportIdentCaricato and SportIdentControllo set, and "Verde" otherwise.
    ''' </summary>
    Public Sub CaricaControlloSI(ByRef filtro As FiltroSI, ByRef gruppo As FiltroGruppoSI)

        Tree.Nodes.Clear()

        Dim key As String
        Dim Value As String
        Dim chiaveIcona As String

        ' A gruppo value not listed below leaves the tree empty after the Clear.
        Select Case gruppo
            Case FiltroGruppoSI.Societa
                For Each societa In Gara.GetSocietaIscritte
                    Value = "Verde"
                    key = "SC" & societa.Codice
                    Dim AtletiSocieta As New List(Of DatiAtleta)
                    For Each atleta As DatiAtleta In Gara.GetAtletiSocieta(societa)
                        If ControlloSIAtleta(filtro, atleta) Then
                            ' Once Value turns "Blu" it stays so for the rest of this club,
                            ' whatever the later athletes are.
                            If atleta.SportIdentCaricato And atleta.SportIdentControllo Then Value = "Blu"
                            AtletiSocieta.Add(atleta)
                        End If
                    Next
                    If AtletiSocieta.Count > 0 Then
                        Tree.Nodes.Add(key, societa.ToString, Value, Value)
                        For Each atleta As DatiAtleta In AtletiSocieta
                            chiaveIcona = IconaAtleta(atleta)
                            ' Finds the parent node just added, by key, searching the whole tree,
                            ' and appends the athlete under it.
                            Tree.Nodes.Find(key, True)(0).Nodes.Add("AT" & atleta.MyId, atleta.GetNome, chiaveIcona, chiaveIcona)
                        Next
                    End If
                Next

            ' Flat mode: one top-level node per athlete that passes the filter, in the enumeration
            ' order of Gara.Atleti.Values.
            Case FiltroGruppoSI.atleta

                For Each atleta As DatiAtleta In Gara.Atleti.Values
                    If ControlloSIAtleta(filtro, atleta) Then
                        chiaveIcona = IconaAtleta(atleta)
                        Tree.Nodes.Add("AT" & atleta.MyId, atleta.GetNome, chiaveIcona, chiaveIcona)
                    End If
                Next

            Case FiltroGruppoSI.Categoria

                For Each categoria In Gara.Categorie.Values
                    Value = "Verde"
                    ' Category groups reuse the "SC" prefix, but with the category name instead of
                    ' a code.
                    key = "SC" & categoria.Nome
                    Dim AtletiCategoria As New List(Of DatiAtleta)

                    ' Each category scans every athlete and matches on the category name. The work
                    ' therefore grows with categories times athletes.
                    For Each atleta As DatiAtleta In Gara.Atleti.Values
                        If atleta.Categoria = categoria.Nome Then
                            If ControlloSIAtleta(filtro, atleta) Then
                                If atleta.SportIdentCaricato And atleta.SportIdentControllo Then Value = "Blu"
                                AtletiCategoria.Add(atleta)
                            End If
                        End If
                    Next

                    If AtletiCategoria.Count > 0 Then
                        Tree.Nodes.Add(key, categoria.Nome, Value, Value)
                        For Each atleta As DatiAtleta In AtletiCategoria
                            chiaveIcona = IconaAtleta(atleta)
                            Tree.Nodes.Find(key, True)(0).Nodes.Add("AT" & atleta.MyId, atleta.GetNome, chiaveIcona, chiaveIcona)
                        Next
                    End If
                Next
        End Select


        ' The expand state follows the checkbox after every rebuild, so any nodes the user opened
        ' by hand are reset.
        If chkExpand.Checked Then
            Tree.ExpandAll()
        Else
            Tree.CollapseAll()
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Maps an athlete to a face icon key. Both SportIdent flags set overrides the result state and
    ''' returns "FacciaGialla". Otherwise the Situazione picks the colour, and a state not listed
    ''' returns the empty string set first. Example: a CLA athlete with SportIdentControllo False
    ''' gets "FacciaVerde", and the same athlete with both flags True gets "FacciaGialla".
    ''' </summary>
    Private Function IconaAtleta(atleta As DatiAtleta) As String
        IconaAtleta = ""
        If atleta.SportIdentCaricato And atleta.SportIdentControllo Then Return "FacciaGialla"
        Select Case atleta.Situazione
            Case TypeSituazione.CLA
                IconaAtleta = "FacciaVerde"
            Case TypeSituazione.FTM, TypeSituazione.PAR, TypeSituazione.DIS
                IconaAtleta = "FacciaGrigia"
            Case TypeSituazione.GAR, TypeSituazione.NPA
                IconaAtleta = "FacciaBianca"
            Case TypeSituazione.ERR, TypeSituazione.MAN, TypeSituazione.RIT
                IconaAtleta = "FacciaRossa"
            Case TypeSituazione.SQU
                IconaAtleta = "FacciaViola"
        End Select
    End Function

    ''' <summary>
    ''' Decides whether an athlete passes the selected filter. The result starts False, so a filter
    ''' value not handled below excludes everyone.
    ''' </summary>
    Private Function ControlloSIAtleta(ByRef filtro As FiltroSI, atleta As DatiAtleta) As Boolean
        ControlloSIAtleta = False
        Select Case filtro

            ' "Arrivati" passes every state except GAR, PAR, NPA and DIS. For example, CLA, ERR,
            ' MAN, RIT, SQU and FTM all pass.
            Case FiltroSI.Arrivati
                If atleta.Situazione <> TypeSituazione.GAR And _
                    atleta.Situazione <> TypeSituazione.PAR And _
                    atleta.Situazione <> TypeSituazione.NPA And _
                    atleta.Situazione <> TypeSituazione.DIS Then
                    ControlloSIAtleta = True
                End If

            Case FiltroSI.DaControllare
                ' Same state rule as Arrivati, but the athlete must also have SportIdentControllo
                ' set.
                If atleta.SportIdentControllo And atleta.Situazione <> TypeSituazione.GAR And _
                    atleta.Situazione <> TypeSituazione.PAR And _
                    atleta.Situazione <> TypeSituazione.NPA And _
                    atleta.Situazione <> TypeSituazione.DIS Then
                    ControlloSIAtleta = True
                End If

            Case FiltroSI.NonArrivati
                ' Only GAR and NPA count as not arrived. PAR and DIS pass neither this filter nor
                ' Arrivati.
                If atleta.Situazione = TypeSituazione.GAR Or atleta.Situazione = TypeSituazione.NPA Then
                    ControlloSIAtleta = True
                End If

            Case FiltroSI.StatoPE
                If atleta.Situazione = TypeSituazione.ERR Then
                    ControlloSIAtleta = True
                End If

            Case FiltroSI.StatoPM
                If atleta.Situazione = TypeSituazione.MAN Then
                    ControlloSIAtleta = True
                End If

            Case FiltroSI.StatoSQ
                If atleta.Situazione = TypeSituazione.SQU Then
                    ControlloSIAtleta = True
                End If

            Case FiltroSI.StatoRI
                If atleta.Situazione = TypeSituazione.RIT Then
                    ControlloSIAtleta = True
                End If

            Case FiltroSI.Tutti
                ControlloSIAtleta = True

            Case FiltroSI.StatoFT
                If atleta.Situazione = TypeSituazione.FTM Then
                    ControlloSIAtleta = True
                End If

            Case FiltroSI.StatoDI
                If atleta.Situazione = TypeSituazione.DIS Then
                    ControlloSIAtleta = True
                End If

            ' Uses the SubJudice flag alone and ignores Situazione.
            Case FiltroSI.SubJudice
                If atleta.SubJudice Then
                    ControlloSIAtleta = True
                End If
        End Select
    End Function

    ''' <summary>
    ''' Prepares the form in a fixed order: translation, list columns, filter and group combos, a
    ''' first refresh, the state combo, timer setup, and the tools menu.
    ''' </summary>
    Private Sub FrmControlloSI_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        LM.Translate(Me, ToolTip1)

        ' The counter labels start at zero. The {0} placeholder takes the count.
        chkShowError.Text = LM.T("{0} Errori", 0)
        chkShowInfo.Text = LM.T("{0} Info", 0)
        chkShowWarning.Text = LM.T("{0} Controllo", 0)


        ListPunti.Columns.Clear()
        ' Widths are given in twips and converted to pixels. The untitled first column carries the
        ' row icon.
        ListPunti.Columns.Add("", "", CInt(VB6.TwipsToPixelsX(600)))
        ListPunti.Columns.Add("", LM.T("Punto"), CInt(VB6.TwipsToPixelsX(600)))
        ListPunti.Columns.Add("", LM.T("Split"), CInt(VB6.TwipsToPixelsX(900)))
        ListPunti.Columns.Add("", LM.T("Totale"), CInt(VB6.TwipsToPixelsX(900)))
        ListPunti.LargeImageList = ImageList
        ' Small icons come from Lanterne, so the LanterneIndex values passed when adding rows
        ' index into that list.
        ListPunti.SmallImageList = Lanterne

        ListPercorso.Columns.Clear()
        ListPercorso.Columns.Add("", "", CInt(VB6.TwipsToPixelsX(600)))
        ListPercorso.Columns.Add("", LM.T("Punto"), CInt(VB6.TwipsToPixelsX(600)))

        CmbFiltro.Items.Clear()
        CmbFiltro.Items.Add(LM.T("Tutti"))
        CmbFiltro.Items.Add(LM.T("Da Controllare"))
        CmbFiltro.Items.Add(LM.T("Arrivati"))
        CmbFiltro.Items.Add(LM.T("Non Arrivati"))
        CmbFiltro.Items.Add(LM.T("Stato PM"))
        CmbFiltro.Items.Add(LM.T("Stato SQ"))
        CmbFiltro.Items.Add(LM.T("Stato PE"))
        CmbFiltro.Items.Add(LM.T("Stato RI"))
        CmbFiltro.Items.Add(LM.T("Stato FT"))
        CmbFiltro.Items.Add(LM.T("Stato DI"))
        CmbFiltro.Items.Add(LM.T("SubJudice"))
        ' Both combos get a selection before the refresh below runs.
        CmbFiltro.SelectedIndex = 0

        cmbGruppo.Items.Clear()
        cmbGruppo.Items.Add(LM.T("Società"))
        cmbGruppo.Items.Add(LM.T("Atleta"))
        cmbGruppo.Items.Add(LM.T("Categoria"))
        cmbGruppo.SelectedIndex = 0

        ' The score frame is shown only for Score races.
        If Gara.TipoGara = TypeGara.Score OrElse Gara.TipoGara = TypeGara.Score Then
            frameScore.Visible = True

        Else
            frameScore.Visible = False
        End If

        ' Calls the refresh handler directly, with CmdRefresh as sender, rather than waiting for a
        ' click.
        CmdRefresh_Click(CmdRefresh, New EventArgs)

        ' CaricaDatiAtletaEx selects an entry here through GetStatoIndex, so the index it returns
        ' refers to this order of entries.
        CmbSituazione.Items.Add(LM.T("CL - Classificato"))
        CmbSituazione.Items.Add(LM.T("DI - Disperso"))
        CmbSituazione.Items.Add(LM.T("FT - Fuori Tempo Massimo"))
        CmbSituazione.Items.Add(LM.T("NP - Non Partito"))
        CmbSituazione.Items.Add(LM.T("IP - Partenza"))
        CmbSituazione.Items.Add(LM.T("PE - Punzonatura Errata"))
        CmbSituazione.Items.Add(LM.T("PM - Punzonatura Mancante"))
        CmbSituazione.Items.Add(LM.T("RI - Ritirato"))
        CmbSituazione.Items.Add(LM.T("SQ - Squalificato"))
        CmbSituazione.Items.Add(LM.T("GA - In Gara"))


        strSeparatore = SeparatoreTempo()

        ' The interval comes from the race settings. When the SI timer is off, the stop button is
        ' hidden instead of starting the timer.
        txtIntervallo.Value = Gara.SIRefreshTime
        If Gara.SITimerOn Then
            StartTimer()
        Else
            cmdStop.Visible = False
        End If

        lblPercorso.Visible = Gara.MultiPercorso
        txtPercorso.Visible = Gara.MultiPercorso

        ' The list of cards not found is emptied each time this form loads.
        Gara.CardNonTrovate.Clear()

        chkEliminaDoppie.Checked = MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura
        cmdRicaricaDatiStaffetta.Visible = Gara.TipoGara = TypeGara.Staffetta
        cmdCaricaAtletiStaffetta.Visible = Gara.TipoGara = TypeGara.Staffetta
        chkExpand.Checked = ExpandAll
        ' "Seleziona Scarico" is always present. The backup, merge, relay, card-backup and SRR
        ' entries, and the change-time button, appear only when VerificaV4(False) returns True.
        cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Seleziona Scarico"), Sub() SelezionaScarico()))

        If VerificaV4(False) Then
            cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Seleziona Scarico Backup"), Sub() SelezionaScarico2()))
            cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Unisci Scarico Principale con Backup"), Sub() MergeScarico()))
            If Gara.TipoGara = TypeGara.Staffetta Then
                ' The original relay download entry also requires SpostaCardStaffetta. The two
                ' reload-start-time entries need only a relay race.
                If Gara.SpostaCardStaffetta Then cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Seleziona Scarico Originale (Staffetta)"), Sub() SelezionaScaricoRelay()))
                cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Ricarica tempi partenza staffetta"), Sub() RicaricaTempiPartenzaStaffetta()))
                cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Ricarica tempi partenza staffetta (tutte)"), Sub() RicaricaTempiPartenzaStaffettaTutte()))
            End If
            If Gara.EnableMenuCardBackup Then
                cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Seleziona Scarico Originale (Card 1 Precedente)"), Sub() SelezionaScaricoBackup1()))
                cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Seleziona Scarico Originale (Card 2 Precedente)"), Sub() SelezionaScaricoBackup2()))
            End If
            If Gara.ScaricoSRR Then
                cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Crea Scarico da punti radio (SRR -SIAC)"), Sub() CreaScaricoSRR()))
            End If
            cmdChangeTime.Visible = True
        End If

        ' These two entries are added last in every case, so they always end the menu.
        cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Ricarica Categoria"), Sub() RicaricaCategoria()))
        cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Elimina decimi"), Sub() EliminaDecimi()))

    End Sub

    ''' <summary>
    ''' Fills the course list with one row per course control: a two-digit position and the control
    ''' code. The icon is Attenzione for a station listed as not working, Errore when the
    ''' verification list marks that position Missing, and Lanterna otherwise. Me.Percorso is set
    ''' even when nothing is shown. Example: course 31, 32, 33 with 32 not working and list(2)
    ''' Missing gives rows 01 Lanterna, 02 Attenzione, 03 Errore.
    ''' </summary>
    Private Sub CaricaListPercorso(percorso As DatiPercorso, list As List(Of DatiSIPunto))

        ListPercorso.Items.Clear()
        Me.Percorso = percorso
        If percorso Is Nothing Then Exit Sub
        If percorso.NumeroPunti = 0 Then Exit Sub

        Dim LVItem As ListViewItem
        Dim j As LanterneIndex
        Dim Punto As Short

        For i As Short = 0 To percorso.NumeroPunti - 1
            Punto = percorso.SequenzaPunti(i)
            ' The not-working check is done first, so a broken station never shows Errore even if
            ' it was missed.
            If IsLanternaMancante(Punto) Then
                j = LanterneIndex.Attenzione
            Else
                ' The verification list is indexed by course position i, not by control code.
                If PuntoMancante(list, i) Then
                    j = LanterneIndex.Errore
                Else
                    j = LanterneIndex.Lanterna
                End If
            End If
            LVItem = ListPercorso.Items.Add(VB6.Format(i + 1, "00"), j)

            LVItem.SubItems.Add(Punto.ToString)
        Next

    End Sub

    ''' <summary>
    ''' A missing list or a position beyond its end counts as not missing, so those rows fall back
    ''' to the normal icon.
    ''' </summary>
    Private Function PuntoMancante(list As List(Of DatiSIPunto), index As Integer) As Boolean
        If list Is Nothing Then Return False
        If index >= list.Count Then Return False
        If list(index).Stato = TypeSequenza.Missing Then Return True
        Return False

    End Function

    ''' <summary>
    ''' Same layout as CaricaListPercorso, but with no punch check: only Attenzione or Lanterna.
    ''' </summary>
    Private Sub CaricaListPercorsoOld(percorso As DatiPercorso)

        ListPercorso.Items.Clear()
        Me.Percorso = percorso
        If percorso Is Nothing Then Exit Sub
        If percorso.NumeroPunti = 0 Then Exit Sub

        Dim LVItem As ListViewItem
        Dim j As LanterneIndex
        Dim Punto As Short

        For i As Short = 0 To percorso.NumeroPunti - 1
            Punto = percorso.SequenzaPunti(i)
            If IsLanternaMancante(Punto) Then
                j = LanterneIndex.Attenzione
            Else
                j = LanterneIndex.Lanterna
            End If
            LVItem = ListPercorso.Items.Add(VB6.Format(i + 1, "00"), j)

            LVItem.SubItems.Add(Punto.ToString)
        Next

    End Sub

    ''' <summary>
    ''' Free-order course list. A control is Ok when its code appears anywhere among the athlete's
    ''' punches, in any order and any number of times, and Errore otherwise. With no athlete, every
    ''' working control shows Errore.
    ''' </summary>
    Private Sub CaricaListPercorsoSL(percorso As DatiPercorso, at As DatiAtleta)

        ListPercorso.Items.Clear()
        Me.Percorso = percorso
        If percorso Is Nothing Then Exit Sub
        If percorso.NumeroPunti = 0 Then Exit Sub

        Dim LVItem As ListViewItem
        Dim j As LanterneIndex
        Dim Punto As Short

        Dim puntitimbrati As New List(Of Integer)
        If at IsNot Nothing Then
            For n As Short = 0 To at.NumeroPunti - 1
                puntitimbrati.Add(at.CodicePunto(n))
            Next
        End If

        For i As Short = 0 To percorso.NumeroPunti - 1

            Punto = percorso.SequenzaPunti(i)

            If IsLanternaMancante(Punto) Then
                j = LanterneIndex.Attenzione
            Else
                If puntitimbrati.Contains(Punto) Then
                    j = LanterneIndex.Ok
                Else
                    j = LanterneIndex.Errore
                End If
            End If
            LVItem = ListPercorso.Items.Add(VB6.Format(i + 1, "00"), j)

            LVItem.SubItems.Add(Punto.ToString)
        Next

    End Sub

    ''' <summary>
    ''' Linear scan of Gara.StazioniNonFunzionanti that returns True on the first equal number. An
    ''' empty list gives False.
    ''' </summary>
    Public Function IsLanternaMancante(ByRef numero As Integer) As Boolean

        IsLanternaMancante = False

        For Each numero2 In Gara.StazioniNonFunzionanti
            If numero2 = numero Then Return True
        Next

    End Function

    ''' <summary>
    ''' Loads the first athlete whose bib matches, first the detail fields and then the punches.
    ''' With no match it warns and clears the fields.
    ''' </summary>
    Private Sub CercaPettorale(ByRef IntPettorale As Integer)

        Dim Trovato As Boolean = False

        For Each atleta As DatiAtleta In Gara.Atleti.Values
            If atleta.Pettorale = IntPettorale Then
                Trovato = True
                CaricaDatiAtleta(atleta)
                CaricaPuntiAtleta(atleta)
                Exit For
            End If
        Next

        If Not Trovato Then
            MsgBox(LM.T("Il Pettorale non corrisponde a nessun atleta."), MsgBoxStyle.Exclamation, "Obterex")
            CancellaDati()
        End If

    End Sub

    ''' <summary>
    ''' Input that fails TestNumeroLong clears the fields silently, with no message.
    ''' </summary>
    Private Sub CercaCalleRo(ByRef CalleRo As String)

        If Not TestNumeroLong(CalleRo) Then
            CancellaDati()
            Exit Sub
        End If

        ' Converts with a default of 0, then matches the first athlete with that CalleRo.
        Dim IntCalleRo As Integer = Evnovo.Utils.Instance.ConvertTo(CalleRo, 0)

        Dim Trovato As Boolean = False

        For Each atleta As DatiAtleta In Gara.Atleti.Values
            If atleta.CalleRo = IntCalleRo Then
                Trovato = True
                CaricaDatiAtleta(atleta)
                CaricaPuntiAtleta(atleta)
                Exit For
            End If
        Next

        If Not Trovato Then
            MsgBox(LM.T("La si-card non è associata a nessun atleta."), MsgBoxStyle.Exclamation, "Obterex")
            CancellaDati()
        End If

    End Sub

    ''' <summary>
    ''' Holds LoadInProgress True while the fields are filled. The Finally block resets it even if
    ''' filling throws.
    ''' </summary>
    Private Sub CaricaDatiAtleta(at As DatiAtleta)
        Try
            LoadInProgress = True
            CaricaDatiAtletaEx(at)
        Finally
            LoadInProgress = False
        End Try

    End Sub

    ''' <summary>
    ''' Clears both lists and disables the editing buttons before showing the new athlete. The punch
    ''' lists are filled later by CaricaPuntiAtleta. Also sets the form's Atleta field.
    ''' </summary>
    Private Sub CaricaDatiAtletaEx(at As DatiAtleta)

        Dim DecimiGara As Boolean
        ListPunti.Items.Clear()
        ListPercorso.Items.Clear()
        CmdAggiungi.Enabled = False
        CmdUp.Enabled = False
        CmdDown.Enabled = False
        CmdElimina.Enabled = False
        cmdChangeTime.Enabled = False

        Atleta = at
        TxtNome.Text = at.GetNome
        TxtPettorale.Text = at.Pettorale.ToString
        TxtCodiceSocieta.Text = String.Format("{0:D4}", at.CodiceSocieta)
        TxtSocieta.Text = at.Societa

        ' Tenths are shown if either the print option or the race import option asks for them.
        DecimiGara = MyEngine.Instance.Opzioni.StampaDecimi OrElse Gara.ImportaDecimi

        TxtPartenza.Text = Obterex.Engine.Utils.Instance.TsToString(at.TempoPartenza, DecimiGara)
        TxtCalleRo.Text = at.CalleRo.ToString
        TxtCategoria.Text = at.Categoria
        txtPercorso.Text = at.Percorso
        ' An arrival of exactly zero seconds means no arrival, so the arrival and total fields are
        ' left blank.
        If at.TempoArrivo.TotalSeconds <> 0 Then
            TxtArrivo.Text = Obterex.Engine.Utils.Instance.TsToString(at.TempoArrivo, DecimiGara)
            TxtTotale.Text = Obterex.Engine.Utils.Instance.TsToString(at.TempoTotale, DecimiGara)
        Else
            TxtArrivo.Text = ""
            TxtTotale.Text = ""
        End If


        CmbSituazione.SelectedIndex = GetStatoIndex(at.Situazione)

        ' Penalty, bonus and crossing times use the TsToString overload without the tenths flag.
        txtPenalita.Text = Obterex.Engine.Utils.Instance.TsToString(at.TempoPenalita)
        txtAbbuono.Text = Obterex.Engine.Utils.Instance.TsToString(at.TempoAbbuono)
        txtAttraversamenti.Text = Obterex.Engine.Utils.Instance.TsToString(at.TempoAttraversamenti)

        txtNoteAuto.Text = at.NoteAuto
        txtNote.Text = at.Note
        chkSubJudice.Checked = Atleta.SubJudice
        udFotofinish.Value = Atleta.Fotofinish

        ' Save is enabled only for athletes flagged for SportIdent check.
        cmdSalva.Enabled = at.SportIdentControllo

    End Sub

    ''' <summary>
    ''' Blanks the text fields and disables every editing button. It leaves both lists, the Atleta
    ''' field, the SubJudice checkbox and the fotofinish value unchanged.
    ''' </summary>
    Private Sub CancellaDati()

        TxtNome.Text = ""
        TxtCodiceSocieta.Text = ""
        TxtSocieta.Text = ""
        TxtPartenza.Text = ""
        TxtArrivo.Text = ""
        TxtTotale.Text = ""
        TxtPettorale.Text = ""
        CmbSituazione.Text = ""
        TxtCategoria.Text = ""
        txtPercorso.Text = ""
        txtPenalita.Text = ""
        txtAbbuono.Text = ""
        txtAttraversamenti.Text = ""
        txtNote.Text = ""
        txtNoteAuto.Text = ""

        CmdAggiungi.Enabled = False
        CmdDown.Enabled = False
        CmdUp.Enabled = False
        CmdElimina.Enabled = False
        cmdSalva.Enabled = False
        cmdChangeTime.Enabled = False

    End Sub

    ''' <summary>
    ''' Finds the athlete's course. When there is none, both lists are emptied and nothing else is
    ''' loaded.
    ''' </summary>
    Private Sub CaricaPuntiAtleta(at As DatiAtleta)

        Dim percorso As DatiPercorso

        percorso = Gara.GetPercorso(at)

        If percorso Is Nothing Then
            ListPercorso.Items.Clear()
            ListPunti.Items.Clear()
            Exit Sub
        End If
        ' CARICA LIST PERCORSO
        CaricaListPunti(at, percorso)

    End Sub

    ''' <summary>
    ''' Runs the sequence check that fits the race type and fills the course list with its result,
    ''' then returns the count from CaricaListPuntiEx. Free-order races mark the course list by
    ''' control membership, not by the returned list.
    ''' </summary>
    Private Function CaricaListPunti(at As DatiAtleta, percorso As DatiPercorso) As Integer

        Dim list As List(Of DatiSIPunto)

        If Gara.TipoGara = TypeGara.SequenzaLibera Then
            list = Obterex.Engine.Utils.Instance.VerificaSequenzaLiberaExtra(at, percorso)
            CaricaListPercorsoSL(percorso, at)

        Else

            list = Obterex.Engine.Utils.Instance.VerificaSequenzaExtra(at, percorso)
            CaricaListPercorso(percorso, list)

        End If

        Return CaricaListPuntiEx(at, percorso)

    End Function

    ''' <summary>
    ''' Returns the number of invalid punches counted while filling the punch list. A missing
    ''' athlete, no punches, a Score race or a race type not listed returns 0 with the punch list
    ''' left empty.
    ''' </summary>
    Private Function CaricaListPuntiEx(atleta As DatiAtleta, percorso As DatiPercorso) As Integer

        Dim Lunghezza As Integer

        ListPunti.Items.Clear()

        ' CARICA LIST PUNTI
        If atleta Is Nothing Then Return 0
        If atleta.NumeroPunti = 0 Then Return 0

        ' PUNTI NORMALI
        Select Case Gara.TipoGara
            Case TypeGara.Normale, TypeGara.Staffetta
                Lunghezza = CaricaListPuntiNormale(atleta, percorso)
            Case TypeGara.Score
                Lunghezza = 0 ' Non lo controlla qua...
            Case TypeGara.SequenzaLibera
                Lunghezza = CaricaListSequenzaLibera(atleta, percorso)
        End Select

        Return Lunghezza

    End Function

    ''' <summary>
    ''' Adds one row per punch: a position, the control code, the split from the previous punch and
    ''' the running time. The icon follows StatoSequenza: Doppia, Plus, Errore, or Lanterna for any
    ''' other state. Only Invalid punches are counted in the return value.
    ''' </summary>
    Private Function CaricaListPuntiNormale(at As DatiAtleta, percorso As DatiPercorso) As Integer

        Dim LVItem As ListViewItem
        Dim tempospunto As TimeSpan
        Dim progressivo As Integer = Integer.MinValue
        Dim lunghezza As Short = 0
        Dim lanterna As LanterneIndex
        Dim puntoprecedente As Integer

        For i As Short = 0 To at.NumeroPunti - 1

            puntoprecedente = progressivo
            progressivo = at.CodicePunto(i)

            Dim stato = at.StatoSequenza(i)

            lanterna = LanterneIndex.Lanterna
            Select Case stato
                Case TypeSequenza.Duplicate
                    lanterna = LanterneIndex.Doppia
                Case TypeSequenza.Extra
                    lanterna = LanterneIndex.Plus
                Case TypeSequenza.Invalid
                    lanterna = LanterneIndex.Errore
                    lunghezza += 1
            End Select

            LVItem = ListPunti.Items.Add(String.Format("{0:D2}", i + 1), lanterna)
            LVItem.SubItems.Add(progressivo.ToString)

            ' The first split is the running time itself. Each later split is the difference from
            ' the previous punch. Example: running times 2:10, 5:00, 4:50 give splits 2:10, 2:50
            ' and -0:10, all passed through SoloTempoPositivo for display.
            If i = 0 Then
                tempospunto = at.TempoSplit(i)
            Else
                tempospunto = at.TempoSplit(i) - at.TempoSplit(i - 1)
            End If

            LVItem.SubItems.Add(Helpers.Instance.SoloTempoPositivo(tempospunto))
            LVItem.SubItems.Add(Helpers.Instance.SoloTempoPositivo(at.TempoSplit(i)))

        Next

        Return lunghezza

    End Function

End Class
