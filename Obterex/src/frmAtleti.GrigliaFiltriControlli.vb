Imports Obterex.Engine
Imports Obterex.Engine.Dati

''' <summary>
''' Entries screen. It works on AtletiList, a list of the race's own entries: edits in the grid
''' change them at once, entries added or deleted here reach Gara.Atleti through SalvaAtleti.
''' </summary>
Partial Public Class frmAtleti

    ''' <summary>
    ''' True when opened as Race → Vacant slots: the vacant slots are shown first.
    ''' </summary>
    Private FormVacanti As Boolean
    ''' <summary>
    ''' The entries as SalvaAtleti last stored them, to tell which ones were deleted here.
    ''' </summary>
    Private Originali As List(Of DatiAtleta)

    Public Sub New(ByVal vacanti As Boolean)
        MyBase.New()
        InitializeComponent()
        FormVacanti = vacanti
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' The grid on screen: the filtered one while a filter or a check is shown.
    ''' </summary>
    Private ReadOnly Property SelectedGrid As SourceGrid.DataGrid
        Get
            Return If(GridFiltro.Visible, GridFiltro, GridAtleti)
        End Get
    End Property

    Private ReadOnly Property SelectedList As List(Of DatiAtleta)
        Get
            Return If(GridFiltro.Visible, AtletiFiltroList, AtletiList)
        End Get
    End Property

    Private Sub frmAtleti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        AtletiList = New List(Of DatiAtleta)(Gara.Atleti.Values)
        AtletiFiltroList = New List(Of DatiAtleta)
        Originali = New List(Of DatiAtleta)(AtletiList)
        ' Counts and free bibs of the engine follow the list while the screen is open.
        Gara.TempAtleti = AtletiList
        CaricaGriglia(GridAtleti, AtletiList)
        CaricaGriglia(GridFiltro, AtletiFiltroList)
        GridAtleti.Controller.AddController(New ValueChangedEvent(GridAtleti))
        NascondiColonne()
        mnuDuplicaMD.Visible = Gara.IsMain
        mnuMultidays.Visible = MyEngine.Instance.Progetto.IsMultidays AndAlso Not Gara.IsMain
        If W > 0 Then
            SetBounds(X, Y, W, H)
            If MaxEnable Then WindowState = FormWindowState.Maximized
        End If
        RimuoviFiltro()
        If FormVacanti Then SpaziLiberiToolStripMenuItem_Click(Nothing, Nothing)
    End Sub

    Private Sub frmAtleti_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SalvaPosizioni()
        Try
            SalvaAtleti()
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(LM.T("Impossibile salvare le iscrizioni."), ex)
        End Try
        Gara.TempAtleti = Nothing
        frmMain.Instance.ModificaFile()
    End Sub

    ''' <summary>
    ''' One column for each name of Opzioni.GetListaColonneCompleta, in its order, bound to the
    ''' property at the same place in Proprieta (ValueChangedEvent reads the column numbers).
    ''' </summary>
    Private Shared ReadOnly Proprieta As String() = {"Pettorale", "Tessera", "Cognome", "Nome", "DataEditor", "CalleRo", "CalleRo2",
        "Noleggio0", "Noleggio1", "Noleggio2", "Noleggio3", "Nazione", "SocietaEx", "Categoria", "Percorso", "Situazione", "Quota",
        "Pagato", "TempoPartenzaEditor", "GSSIndividuale", "ModGrigliaEditor", "SessoEditor", "WRE", "VarianteTrail",
        "IscrittoGara01", "IscrittoGara02", "IscrittoGara03", "IscrittoGara04", "IscrittoGara05", "IscrittoGara06",
        "IscrittoGara07", "IscrittoGara08", "IscrittoGara09", "IscrittoGara10"}

    Private Sub CaricaGriglia(ByVal grid As SourceGrid.DataGrid, ByVal list As List(Of DatiAtleta))
        Dim nomi As List(Of String) = MyEngine.Instance.Opzioni.GetListaColonneCompleta
        For i As Integer = 0 To nomi.Count - 1
            Dim editor As SourceGrid.Cells.Editors.EditorBase = Nothing
            Select Case Proprieta(i)
                Case "Nazione" : editor = GridEditors.Instance.CreaEditorNazioni()
                Case "SocietaEx" : editor = New EditorDisableDialog()
                Case "Categoria" : editor = GridEditors.Instance.CreaEditor(Gara.Categorie.Values)
                Case "Percorso" : editor = GridEditors.Instance.CreaEditor(Gara.Percorsi.Values)
                Case "Situazione" : editor = GridEditors.Instance.CreaEditorSituazioni()
                Case "Quota" : editor = GridEditors.Instance.GetEditorQuota()
                Case "TempoPartenzaEditor" : editor = New SourceGrid.Cells.Editors.TimePicker()
            End Select
            If editor Is Nothing Then
                grid.Columns.Add(Proprieta(i), LM.T(nomi(i)), GetType(DatiAtleta).GetProperty(Proprieta(i)).PropertyType)
            Else
                grid.Columns.Add(Proprieta(i), LM.T(nomi(i)), editor)
            End If
        Next
        Dim bound As New DevAge.ComponentModel.BoundList(Of DatiAtleta)(list)
        bound.AllowNew = False
        bound.AllowDelete = False
        bound.AllowEdit = True
        grid.DataSource = bound
    End Sub

    ''' <summary>
    ''' Shows the columns chosen in Configure columns; a race column only for the races the
    ''' multi-day event has.
    ''' </summary>
    Private Sub NascondiColonne()
        Dim nomi As List(Of String) = MyEngine.Instance.Opzioni.GetListaColonneCompleta
        Dim attive As List(Of String) = MyEngine.Instance.Opzioni.GetColonneSelezionate
        Dim gare As Integer = If(Gara.IsMain, MyEngine.Instance.Progetto.Gare.Count, 0)
        For i As Integer = 0 To nomi.Count - 1
            Dim visibile As Boolean = attive.Contains(nomi(i))
            If nomi(i).StartsWith("Gara") Then visibile = visibile AndAlso CInt(nomi(i).Substring(4)) <= gare
            GridAtleti.Columns(i).Visible = visibile
            GridFiltro.Columns(i).Visible = visibile
        Next
        RefreshGrid()
    End Sub

    Private Sub RefreshGrid()
        GridAtleti.Refresh()
        GridFiltro.Refresh()
    End Sub

    ''' <summary>
    ''' Entries deleted here leave Gara.Atleti and new ones join it; entries that the race gained
    ''' meanwhile from elsewhere (the web server) stay.
    ''' </summary>
    Private Sub SalvaAtleti()
        Dim lista As New HashSet(Of DatiAtleta)(AtletiList)
        For Each at As DatiAtleta In Originali
            If Not lista.Contains(at) Then Gara.Atleti.Remove(at.MyId)
        Next
        For Each at As DatiAtleta In AtletiList
            If Not Gara.Atleti.ContainsKey(at.MyId) Then Gara.AddAtleta(at)
        Next
        Originali = New List(Of DatiAtleta)(AtletiList)
    End Sub

    ''' <summary>
    ''' Opens the athlete form on a new entry, filled from the master list when a card number is
    ''' given (a card read by the SI reader).
    ''' </summary>
    Private Sub AggiungiNuovo(Optional ByVal card As Integer = 0)
        If AtletiList.Count >= Module1.MaxAtleti Then
            MsgBox(LM.T("Impossibile inserire ulteriori concorrenti."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return
        End If
        ModificaInProgress = True
        Dim f As New frmModificaAtleti(If(card = 0, Nothing, LoadAtletaFromCard(Nothing, card)), FormVacanti)
        If f.ShowDialog() = DialogResult.OK AndAlso f.Atleta IsNot Nothing Then
            AtletiList.Add(f.Atleta)
            SalvaAtleti()
            RefreshGrid()
            If Not GridFiltro.Visible Then GridAtleti.Selection.FocusRow(AtletiList.Count)
        End If
        ModificaInProgress = False
    End Sub

    Private Function AtletaSelezionato() As DatiAtleta
        If SelectedGrid.SelectedDataRows.Length > 0 Then Return CType(SelectedGrid.SelectedDataRows(0), DatiAtleta)
        MessageBox.Show(LM.T("Selezionare un atleta"), LM.T("Iscrizioni"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return Nothing
    End Function

    Private Sub AggiungiNuovo_Click(sender As Object, e As EventArgs) Handles AggiungiNuovoToolStripMenuItem.Click, cmdAggiungi.Click
        AggiungiNuovo()
    End Sub

    Private Sub Apri_Click(sender As Object, e As EventArgs) Handles ApriToolStripMenuItem.Click, cmdApri.Click
        Dim at As DatiAtleta = AtletaSelezionato()
        If at Is Nothing Then Return
        ModificaInProgress = True
        Dim f As New frmModificaAtleti(at, FormVacanti)
        f.ShowDialog()
        ModificaInProgress = False
        RefreshGrid()
    End Sub

    ''' <summary>
    ''' Adds the entry that AggiungiVacante makes for the chosen category.
    ''' </summary>
    Private Sub cmdVacante_Click(sender As Object, e As EventArgs) Handles cmdVacante.Click
        Dim at As DatiAtleta = AggiungiVacante()
        If at Is Nothing Then Return
        AtletiList.Add(at)
        SalvaAtleti()
        RefreshGrid()
    End Sub

    Private Sub Elimina_Click(sender As Object, e As EventArgs) Handles EliminaToolStripMenuItem.Click, cmdCancella.Click
        Dim sel As Object() = SelectedGrid.SelectedDataRows
        If AtletaSelezionato() Is Nothing Then Return
        If MessageBox.Show(LM.T("Eliminare {0} atleti selezionati?", sel.Length), LM.T("Elimina"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return
        For Each at As DatiAtleta In sel
            Me.RimuoviAtletaMD(at)
            AtletiList.Remove(at)
            AtletiFiltroList.Remove(at)
        Next
        SalvaAtleti()
        RefreshGrid()
    End Sub

    Private Sub cmdEsci_Click(sender As Object, e As EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

#Region "Filtri"

    ''' <summary>
    ''' Shows the given entries in the filtered grid in place of the full list.
    ''' </summary>
    Private Sub MostraFiltro(ByVal atleti As IEnumerable(Of DatiAtleta))
        AtletiFiltroList.Clear()
        AtletiFiltroList.AddRange(atleti)
        lblAggiungiSpaziLiberi.Visible = False
        GridAtleti.Visible = False
        GridFiltro.Visible = True
        GridFiltro.Refresh()
    End Sub

    ''' <summary>
    ''' Enables the controls that bring back the full list.
    ''' </summary>
    Private Sub AbilitaFiltri()
        cmdFiltro.Visible = True
        RimuoviFiltroToolStripMenuItem.Enabled = True
        ChiudiControlloToolStripMenuItem.Enabled = True
    End Sub

    Private Sub RimuoviFiltro()
        GridFiltro.Visible = False
        GridAtleti.Visible = True
        lblAggiungiSpaziLiberi.Visible = False
        cmdFiltro.Visible = False
        RimuoviFiltroToolStripMenuItem.Enabled = False
        ChiudiControlloToolStripMenuItem.Enabled = False
        GridAtleti.Refresh()
    End Sub

    Private Sub RimuoviFiltro_Click(sender As Object, e As EventArgs) Handles RimuoviFiltroToolStripMenuItem.Click, cmdFiltro.Click, ChiudiControlloToolStripMenuItem.Click
        RimuoviFiltro()
    End Sub

    Private Sub SocietàToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SocietàToolStripMenuItem.Click
        Dim f As New FrmSelezionaSocieta
        If f.ShowDialog() <> DialogResult.OK OrElse f.Societa Is Nothing Then Return
        MostraFiltro(AtletiList.Where(Function(a) a.CodiceSocieta = f.Societa.Codice AndAlso a.NazioneSocieta = f.Societa.Nazione))
        AbilitaFiltri()
    End Sub

    Private Sub CategoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CategoriaToolStripMenuItem.Click
        Dim f As New FrmSelCategorie
        f.ShowDialog()
        If f.Categoria Is Nothing Then Return
        MostraFiltro(AtletiList.Where(Function(a) a.Categoria = f.Categoria.Nome))
        AbilitaFiltri()
    End Sub

    ''' <summary>
    ''' Entries whose card is an MVP card.
    ''' </summary>
    Private Sub MVPToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MVPToolStripMenuItem.Click
        MostraFiltro(AtletiList.Where(Function(a) Obterex.Engine.Utils.Instance.IsMVP(a.CalleRo)))
        AbilitaFiltri()
    End Sub

    Private Sub SpaziLiberiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpaziLiberiToolStripMenuItem.Click
        MostraFiltro(AtletiList.Where(Function(a) a.Vacante))
        lblAggiungiSpaziLiberi.Visible = AtletiFiltroList.Count = 0
        AbilitaFiltri()
    End Sub

#End Region

#Region "Controlli"

    Private Sub Controllo(ByVal tipo As TipoControllo)
        Dim filtrati As New List(Of Integer)
        Dim err As DatiErrore = Verifica(tipo, filtrati)
        If err IsNot Nothing Then MostraControllo(filtrati, err)
    End Sub

    ''' <summary>
    ''' Runs one check, adding the places in AtletiList of the entries it finds; Nothing for a value
    ''' that names no check.
    ''' </summary>
    Private Function Verifica(ByVal tipo As TipoControllo, ByVal filtrati As List(Of Integer)) As DatiErrore
        Dim err As DatiErrore
        Select Case tipo
            Case TipoControllo.Pettorale
                err = Segna(filtrati, LM.T("Pettorali"), Nothing, Function(a, b) a.Pettorale <> 0 AndAlso a.Pettorale = b.Pettorale)
            Case TipoControllo.Percorsi
                err = Segna(filtrati, LM.T("Percorsi e Categorie"), AddressOf PercorsoErrato)
            Case TipoControllo.CalleRoDoppie
                err = Segna(filtrati, LM.T("Si-Card doppie"), Nothing, Function(a, b) a.CalleRo <> 0 AndAlso a.CalleRo = b.CalleRo)
            Case TipoControllo.TempoPartenza
                err = Segna(filtrati, LM.T("Tempo partenza"), Function(a) a.TempoPartenza = TimeSpan.Zero AndAlso Not PartenzaLibera(a))
            Case TipoControllo.CategoriaNonValida
                err = Segna(filtrati, LM.T("Categorie non valida"), Function(a) Gara.GetCategoria(a.Categoria) Is Nothing)
            Case TipoControllo.TempoPartenzaSocieta
                err = Segna(filtrati, LM.T("Atleti stessa società vicini"), Nothing, AddressOf StessaSocietaVicini)
            Case TipoControllo.AtletiGiaIscritti
                ' The engine looks through Gara.Atleti, so the list is stored first.
                SalvaAtleti()
                err = Segna(filtrati, LM.T("Atleti già iscritti"), Function(a) Gara.ControlloGiaIscritto(a.GetNome, a.Tessera, a.CalleRo.ToString(Globalization.CultureInfo.InvariantCulture), a.MyId) IsNot Nothing)
            Case TipoControllo.PrimoPunto
                err = Segna(filtrati, LM.T("Primo Punto"), Nothing, Function(a, b) a.TempoPartenza <> TimeSpan.Zero AndAlso a.TempoPartenza = b.TempoPartenza AndAlso
                    Not PartenzaLibera(a) AndAlso Not PartenzaLibera(b) AndAlso PrimoPunto(a) <> 0 AndAlso PrimoPunto(a) = PrimoPunto(b))
            Case TipoControllo.Omonimi
                err = Segna(filtrati, LM.T("Omonimi"), Nothing, Function(a, b) String.Equals(a.GetNome, b.GetNome, StringComparison.InvariantCultureIgnoreCase))
            Case TipoControllo.SprintRelay
                err = Segna(filtrati, LM.T("Controllo frazione femminile"), Function(a) a.Frazione = Frazione AndAlso a.Sesso <> Enums.TypeSesso.F)
            Case TipoControllo.LimitiCategoria
                err = Segna(filtrati, LM.T("Limiti Categoria"), AddressOf FuoriLimitiCategoria)
            Case TipoControllo.MaxIscrizioni
                err = Segna(filtrati, LM.T("Max Iscrizioni"), AddressOf OltreMaxIscrizioni)
            Case TipoControllo.Certificati
                err = ControlloCertificati(filtrati)
            Case Else
                Return Nothing
        End Select
        Return err
    End Function

    ''' <summary>
    ''' Adds the places in AtletiList of the entries (vacant slots aside) that fail the test on
    ''' their own, or together with another entry, and sums up the count.
    ''' </summary>
    Private Function Segna(ByVal filtrati As List(Of Integer), ByVal nome As String, ByVal singolo As Func(Of DatiAtleta, Boolean), Optional ByVal coppia As Func(Of DatiAtleta, DatiAtleta, Boolean) = Nothing) As DatiErrore
        Dim trovati As New SortedSet(Of Integer)
        For i As Integer = 0 To AtletiList.Count - 1
            Dim a As DatiAtleta = AtletiList(i)
            If a.Vacante Then Continue For
            If singolo IsNot Nothing AndAlso singolo(a) Then trovati.Add(i)
            If coppia Is Nothing Then Continue For
            For j As Integer = i + 1 To AtletiList.Count - 1
                If AtletiList(j).Vacante OrElse Not coppia(a, AtletiList(j)) Then Continue For
                trovati.Add(i)
                trovati.Add(j)
            Next
        Next
        filtrati.AddRange(trovati)
        If trovati.Count = 0 Then Return New DatiErrore(Enums.TypeErrore.Info, LM.T("Controllo {0} OK", nome))
        Return New DatiErrore(Enums.TypeErrore.Errore, LM.T("Controllo {0}: {1} atleti da verificare", nome, trovati.Count))
    End Function

    ''' <summary>
    ''' Shows the entries found (if any) in the filtered grid, then the summary.
    ''' </summary>
    Private Sub MostraControllo(ByVal filtrati As List(Of Integer), ByVal err As DatiErrore)
        If filtrati.Count > 0 Then MostraFiltro(filtrati.Distinct().OrderBy(Function(i) i).Select(Function(i) AtletiList(i)))
        MessageBox.Show(err.Messaggio, LM.T("Controlli"), MessageBoxButtons.OK, If(err.Tipo = Enums.TypeErrore.Info, MessageBoxIcon.Information, MessageBoxIcon.Exclamation))
    End Sub

    ''' <summary>
    ''' No course for the entry, or in a multi-course race one that its category does not offer.
    ''' </summary>
    Private Function PercorsoErrato(ByVal a As DatiAtleta) As Boolean
        Dim cat As DatiCategoria = Gara.GetCategoria(a.Categoria)
        If cat Is Nothing OrElse Gara.GetPercorso(a) Is Nothing Then Return True
        Return Gara.MultiPercorso AndAlso Not cat.Percorsi.Contains(a.Percorso)
    End Function

    ''' <summary>
    ''' The limits of the category that the athlete form warns of: competitive athletes only,
    ''' women only, and the age range (years from the birth year, as the form counts them).
    ''' </summary>
    Private Function FuoriLimitiCategoria(ByVal a As DatiAtleta) As Boolean
        Dim cat As DatiCategoria = Gara.GetCategoria(a.Categoria)
        If cat Is Nothing Then Return False
        Dim eta As Integer = DateTime.Now.Year - a.Data.Year
        Return (cat.Agonista AndAlso Not a.Agonista) OrElse (cat.Sesso = "F" AndAlso a.Sesso <> Enums.TypeSesso.F) OrElse
            eta < cat.EtaMin OrElse eta > cat.EtaMax
    End Function

    ''' <summary>
    ''' The entry's category, or its course, holds more entries than its MaxIscrizioni (0: no limit).
    ''' </summary>
    Private Function OltreMaxIscrizioni(ByVal a As DatiAtleta) As Boolean
        Dim cat As DatiCategoria = Gara.GetCategoria(a.Categoria)
        Dim per As DatiPercorso = Gara.GetPercorso(a)
        Return (cat IsNot Nothing AndAlso cat.MaxIscrizioni > 0 AndAlso Gara.GetCountAtleti(cat, Nothing) > cat.MaxIscrizioni) OrElse
            (per IsNot Nothing AndAlso per.MaxIscrizioni > 0 AndAlso Gara.GetCountAtleti(per) > per.MaxIscrizioni)
    End Function

    Private Function PartenzaLibera(ByVal a As DatiAtleta) As Boolean
        Dim cat As DatiCategoria = Gara.GetCategoria(a.Categoria)
        Return cat IsNot Nothing AndAlso cat.PartenzaLibera
    End Function

    Private Function PrimoPunto(ByVal a As DatiAtleta) As Integer
        Return Gara.GetPrimoPunto(Gara.GetPercorso(a))
    End Function

    ''' <summary>
    ''' Same club on the same course, starting at most one start interval apart.
    ''' </summary>
    Private Function StessaSocietaVicini(ByVal a As DatiAtleta, ByVal b As DatiAtleta) As Boolean
        If a.CodiceSocieta = 0 OrElse a.CodiceSocieta <> b.CodiceSocieta OrElse a.NazioneSocieta <> b.NazioneSocieta Then Return False
        If a.TempoPartenza = TimeSpan.Zero OrElse b.TempoPartenza = TimeSpan.Zero Then Return False
        Dim per As DatiPercorso = Gara.GetPercorso(a)
        If per Is Nothing OrElse per IsNot Gara.GetPercorso(b) Then Return False
        Dim cat As DatiCategoria = Gara.GetCategoria(a.Categoria)
        Dim intervallo As Integer = If(Gara.Griglie30Sec, 30, 60 * Math.Max(1, If(cat Is Nothing, 1, cat.Intervallo)))
        Return Math.Abs((a.TempoPartenza - b.TempoPartenza).TotalSeconds) <= intervallo
    End Function

    Private Sub PettoraliToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PettoraliToolStripMenuItem.Click
        Controllo(TipoControllo.Pettorale)
        AbilitaFiltri()
    End Sub

    Private Sub PercorsiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PercorsiToolStripMenuItem.Click
        Controllo(TipoControllo.Percorsi)
        AbilitaFiltri()
    End Sub

    Private Sub mnuControlloCalleRo_Click(sender As Object, e As EventArgs) Handles mnuControlloCalleRo.Click
        Controllo(TipoControllo.CalleRoDoppie)
        AbilitaFiltri()
    End Sub

    Private Sub TempoPartenzaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TempoPartenzaToolStripMenuItem.Click
        Controllo(TipoControllo.TempoPartenza)
        AbilitaFiltri()
    End Sub

    Private Sub CategorieToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CategorieToolStripMenuItem.Click
        Controllo(TipoControllo.CategoriaNonValida)
        AbilitaFiltri()
    End Sub

    Private Sub AtletiStessaSocietàToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtletiStessaSocietàToolStripMenuItem.Click
        Controllo(TipoControllo.TempoPartenzaSocieta)
        AbilitaFiltri()
    End Sub

    Private Sub AtletiGiàIscrittiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AtletiGiàIscrittiToolStripMenuItem.Click
        Controllo(TipoControllo.AtletiGiaIscritti)
        AbilitaFiltri()
    End Sub

    Private Sub PrimoPuntoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrimoPuntoToolStripMenuItem.Click
        Controllo(TipoControllo.PrimoPunto)
        AbilitaFiltri()
    End Sub

    Private Sub LimitiCategoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LimitiCategoriaToolStripMenuItem.Click
        Controllo(TipoControllo.LimitiCategoria)
        AbilitaFiltri()
    End Sub

    Private Sub MaxIscrizioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaxIscrizioniToolStripMenuItem.Click
        Controllo(TipoControllo.MaxIscrizioni)
        AbilitaFiltri()
    End Sub

    ''' <summary>
    ''' The checks from Pettorale to MaxIscrizioni at once (the sprint relay check needs a leg, the
    ''' certificates one the online database): the entries any of them finds, and one line each.
    ''' </summary>
    Private Sub ControllaTuttoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControllaTuttoToolStripMenuItem.Click
        Dim filtrati As New List(Of Integer)
        Dim esiti As New List(Of DatiErrore)
        For i As Integer = TipoControllo.Pettorale To TipoControllo.MaxIscrizioni
            Dim err As DatiErrore = Verifica(CType(i, TipoControllo), filtrati)
            If err IsNot Nothing Then esiti.Add(err)
        Next
        Dim tipo = If(esiti.Any(Function(x) x.Tipo <> Enums.TypeErrore.Info), Enums.TypeErrore.Errore, Enums.TypeErrore.Info)
        MostraControllo(filtrati, New DatiErrore(tipo, String.Join(vbCrLf, esiti.Select(Function(x) x.Messaggio))))
        AbilitaFiltri()
    End Sub

    ''' <summary>
    ''' Entries without a membership number.
    ''' </summary>
    Private Sub mnuTessereMancanti_Click(sender As Object, e As EventArgs) Handles mnuTessereMancanti.Click
        Dim filtrati As New List(Of Integer)
        MostraControllo(filtrati, Segna(filtrati, LM.T("Tessere Mancanti"), Function(a) String.IsNullOrEmpty(a.Tessera)))
        AbilitaFiltri()
    End Sub

#End Region

#Region "Multidays"

    ''' <summary>
    ''' Moves single entries of this stage into the main race as the stage import does: each becomes
    ''' (or joins) a main-race athlete entered in this stage, and stays here as its stage record.
    ''' </summary>
    Private Sub SpostaInGaraPrincipale(ByVal atleti As IEnumerable(Of DatiAtleta))
        Dim tappa As DatiGara = Gara
        SalvaAtleti()
        MDUtils.Instance.SpostaAtleti(MyEngine.Instance.Progetto.GaraMain, tappa, Nothing, atleti.Where(Function(a) Not a.AtletaMD).ToList())
        MyEngine.Instance.Progetto.Gara = tappa
        MyEngine.Instance.Progetto.SalvaGaraMain = True
        AtletiList.Clear()
        AtletiList.AddRange(tappa.Atleti.Values)
        Originali = New List(Of DatiAtleta)(AtletiList)
        RefreshGrid()
    End Sub

    Private Sub mnuMDSpostaAtleta_Click(sender As Object, e As EventArgs) Handles mnuMDSpostaAtleta.Click
        If AtletaSelezionato() Is Nothing Then Return
        SpostaInGaraPrincipale(SelectedGrid.SelectedDataRows.Cast(Of DatiAtleta)())
    End Sub

    Private Sub mnuSpostaTutti_Click(sender As Object, e As EventArgs) Handles mnuSpostaTutti.Click
        SpostaInGaraPrincipale(AtletiList)
    End Sub

#End Region

End Class
