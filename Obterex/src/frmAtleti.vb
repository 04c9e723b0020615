' Holds the bulk operations of the race's entrant list: certificate checks, creation and deletion
' of vacant slots, filling in missing membership numbers from the national directories, name case
' conversion, reloading athlete and club data from the directories, printing and adding entrants
' from a card reader. Every operation works on AtletiList, the form's working list, or on
' AtletiFiltroList when the full grid is hidden and the filtered view is showing. Most loops skip
' entries flagged Vacante, so placeholder slots keep their fixed text and empty data. After
' changing entries, the handlers call RefreshGrid or repaint GridAtleti so the grid shows the new
' values. The card reader window is opened at most once, and its card events are routed to
' AggiungiNuovo until the window reports it has closed.
Imports Obterex.Libs
Imports Obterex.Libs.TimeConversion
Imports Obterex.Engine

Partial Public Class frmAtleti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The full working list of entrants for this race. Positions in this list are the indices that
    ''' ControlloCertificati reports.
    ''' </summary>
    Private AtletiList As List(Of Dati.DatiAtleta)
    ''' <summary>
    ''' The subset shown while GridAtleti is hidden. Print and delete act on this list in that
    ''' state.
    ''' </summary>
    Private AtletiFiltroList As List(Of Dati.DatiAtleta)

    ''' <summary>
    ''' While True, card numbers arriving from the reader are ignored instead of creating new
    ''' entries.
    ''' </summary>
    Private ModificaInProgress As Boolean
    ''' <summary>
    ''' The open card reader window, or Nothing when none is open. cmdSI_Click uses it to keep a
    ''' second window from opening.
    ''' </summary>
    Private FormSI As Reader.Forms.FrmCard

    ''' <summary>
    ''' Checks each non-vacant entrant's medical certificate against the race and adds the
    ''' AtletiList positions of the failures to the caller's filtrati list, without adding
    ''' duplicates. It returns an Info result when every check passes, otherwise an Errore result
    ''' with a summary. For example, 2 non-agonistic and 1 expired gives "2 atleta/i ... non
    ''' agonistico, 1 atleta/i con certificato scaduto ...". If the certificate database is
    ''' unavailable for any entrant, the summary is only that message.
    ''' </summary>
    Private Function ControlloCertificati(ByVal filtrati As List(Of Integer)) As Dati.DatiErrore
        Bar.Visible = True
        Bar.Value = 0
        ' Adding one to Count keeps Maximum above zero for an empty list, and the largest value
        ' set in the loop (Count - 1) stays in range.
        Bar.Maximum = AtletiList.Count + 1
        Dim message As String = ""
        Dim agonAgon As New List(Of Integer)
        Dim agonNoAgon As New List(Of Integer)
        Dim novelli As New List(Of Integer)
        Dim novel As Boolean = False
        For i As Integer = 0 To AtletiList.Count - 1
            Dim atleta As Dati.DatiAtleta = AtletiList(i)
            If atleta.Vacante Then
                Continue For
            End If

            ' Statuses not matched below (such as a valid certificate) add nothing. A
            ' database-unavailable result only sets a flag, so no index is recorded for it.
            Select Case Managers.FisoWeb.Instance.VerificaCertificato(atleta.Tessera, Gara, atleta.Categoria, atleta.NazioneSocieta, message)
                Case Enums.CertificatoStatus.Scaduto
                    agonAgon.Add(i)
                Case Enums.CertificatoStatus.NonDisponibile
                    novelli.Add(i)
                Case Enums.CertificatoStatus.DataBaseNonDisponibile
                    novel = True
                Case Enums.CertificatoStatus.CertificatoNonAgonistico
                    agonNoAgon.Add(i)
            End Select

            Bar.Value = i
        Next
        Bar.Visible = False
        ' The failing positions go into filtrati in a fixed order: non-agonistic first, then
        ' expired, then unavailable. A position that is already present is not added again.
        For Each pos As Integer In agonNoAgon
            If Not filtrati.Contains(pos) Then
                filtrati.Add(pos)
            End If
        Next
        For Each pos As Integer In agonAgon
            If Not filtrati.Contains(pos) Then
                filtrati.Add(pos)
            End If
        Next
        For Each pos As Integer In novelli
            If Not filtrati.Contains(pos) Then
                filtrati.Add(pos)
            End If
        Next

        ' The variable is reset so the summary is built from an empty string, whatever the
        ' per-entrant calls left in it.
        message = ""

        If agonNoAgon.Count > 0 Then
            message = String.Format("{0} atleta/i iscritti in categoria agonistica ma con certificato non agonistico", agonNoAgon.Count)
        End If

        If novelli.Count > 0 Then
            ' The ", " separator is added only when an earlier part is already present. This keeps
            ' the summary from starting with a comma.
            message = String.Format("{0}{1}{2} atleta/i con dati certificato non disponibile", message, IIf(String.IsNullOrEmpty(message), "", ", "), novelli.Count)
        End If

        If agonAgon.Count > 0 Then
            message = String.Format("{0}{1}{2} atleta/i con certificato scaduto alla data della gara", message, IIf(String.IsNullOrEmpty(message), "", ", "), agonAgon.Count)
        End If

        ' This replaces any counts built above. When the database cannot be reached, the counts
        ' are not reported.
        If novel Then
            message = "Database certificati non disponibile"
        End If

        If String.IsNullOrEmpty(message) Then
            Return New Dati.DatiErrore(Enums.TypeErrore.Info, LM.T("Controllo certificati Categoria OK"))
        Else
            Return New Dati.DatiErrore(Enums.TypeErrore.Errore, LM.T("Controllo certificati: {0}", message))
        End If
    End Function

    ''' <summary>
    ''' Asks for a category and builds one vacant entrant in it, but does not add it to any list. It
    ''' returns Nothing when the entrant limit is reached, when the dialog is closed without a
    ''' category, or when the category has no course, so callers must check for Nothing.
    ''' </summary>
    Private Function AggiungiVacante() As Dati.DatiAtleta
        If AtletiList.Count >= Module1.MaxAtleti Then
            MsgBox(LM.T("Impossibile inserire ulteriori concorrenti."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
            Return Nothing
        End If

        Dim sel As New FrmSelCategorie
        sel.ShowDialog()
        If sel.Categoria Is Nothing Then
            Return Nothing
        End If

        Dim percorso As Dati.DatiPercorso = Gara.GetPercorso(sel.Categoria)
        If percorso Is Nothing Then
            MsgBox(LM.T("Nella categoria '{0}' manca il percorso.", sel.Categoria.Nome), MsgBoxStyle.Exclamation)
            Return Nothing
        End If

        Dim atleta As New Dati.DatiAtleta
        atleta.Categoria = sel.Categoria.Nome
        atleta.CodiceSocieta = 0
        atleta.Societa = LM.T("Senza Società")
        ' A vacant slot, as the engine makes them, so the other routines here skip it.
        atleta.Cognome = "{Libero}"
        atleta.Vacante = True
        atleta.RicalcolaQuota(Gara)

        ' The start time depends on the race's start mode: zero with no start grid, the category's
        ' launch time for launch starts, and the next free slot after the latest start for a grid.
        Select Case Gara.TipoGriglia
            Case Enums.GrigliaType.Nessuna
                atleta.TempoPartenza = New TimeSpan(0, 0, 0)
            Case Enums.GrigliaType.Lancio
                atleta.TempoPartenza = sel.Categoria.TempoLancio
            Case Enums.GrigliaType.Griglia
                atleta.TempoPartenza = Me.GetTempoVacante(sel.Categoria)
        End Select

        Return atleta
    End Function

    ''' <summary>
    ''' Finds the latest start time among all entrants of the race, whatever their category, and
    ''' adds the category's interval as whole minutes. For example, a latest start of 1:10:00 with
    ''' an interval of 2 gives 1:12:00.
    ''' </summary>
    Private Function GetTempoVacante(ByVal categoria As Dati.DatiCategoria) As TimeSpan
        Dim cont As Integer = 0
        Dim catList As New List(Of String)
        For Each cat As Dati.DatiCategoria In Gara.Categorie.Values
            If String.Compare(cat.Percorso, categoria.Percorso, True) = 0 Then
                catList.Add(categoria.Nome)
            End If
        Next

        Dim maxTime As New TimeSpan(0, 0, 0)
        For Each atl As Dati.DatiAtleta In Gara.Atleti.Values
            If atl.TempoPartenza > maxTime Then
                maxTime = atl.TempoPartenza
            End If
        Next

        Return maxTime.Add(New TimeSpan(0, categoria.Intervallo, 0))
    End Function

    ''' <summary>
    ''' For each non-vacant entrant without a membership number, scans every nation's directory and
    ''' offers each candidate that has the same non-zero card number or a similar name. Yes assigns
    ''' the number, No moves to the next candidate, and Cancel ends the whole search at once,
    ''' returning before the grid refresh.
    ''' </summary>
    Private Sub mnuCercaTessereMancanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCercaTessereMancanti.Click
        For Each atleta As Dati.DatiAtleta In AtletiList
            If atleta.Vacante OrElse Not String.IsNullOrEmpty(atleta.Tessera) Then
                Continue For
            End If
            For Each nazione As Dati.ElencoNazione In Managers.Elenchi.Instance.NazioniAtleti
                If nazione Is Nothing Then
                    Continue For
                End If

                For Each at As Dati.ElencoAtleta In Managers.Elenchi.Instance.GetAtleti(nazione.Codice).Values
                    ' A card number of zero means no card, so it is never used for a match.
                    If atleta.CalleRo <> 0 AndAlso at.CalleRo = atleta.CalleRo Then
                        Dim dres As DialogResult = MostraMessaggioTessere(atleta, at, LM.T("Trovata stesso numero di card:"))
                        If dres = Windows.Forms.DialogResult.Cancel Then
                            Return
                        ElseIf dres = Windows.Forms.DialogResult.Yes Then
                            atleta.Tessera = at.Tessera
                            ' Exit For leaves only the current nation's directory. The remaining
                            ' nations are still scanned for the same entrant, because the number
                            ' check is made only at the top of the loop.
                            Exit For
                        End If
                    End If

                    ' This runs even after a card match was refused. A candidate that matches on
                    ' both card and name can therefore be offered twice.
                    If Helpers.Instance.ComparaNome(atleta.GetNome, at.GetNome, False) Then
                        Dim dres As DialogResult = MostraMessaggioTessere(atleta, at, LM.T("Trovato un nome simile:"))
                        If dres = Windows.Forms.DialogResult.Cancel Then
                            Return
                        ElseIf dres = Windows.Forms.DialogResult.Yes Then
                            atleta.Tessera = at.Tessera
                            Exit For
                        End If
                    End If
                Next
            Next
        Next
        Me.RefreshGrid()
    End Sub

    ''' <summary>
    ''' This is the non-interactive version of the search above. It assigns the number of the first
    ''' directory entry in each nation whose full name matches exactly, ignoring case, and then
    ''' reports how many assignments were made.
    ''' </summary>
    Private Sub mnuCercaTessereMancantiAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCercaTessereMancantiAuto.Click
        Dim modifiche As Integer = 0

        For Each atleta As Dati.DatiAtleta In AtletiList
            If atleta.Vacante OrElse Not String.IsNullOrEmpty(atleta.Tessera) Then
                Continue For
            End If

            For Each nazione As Dati.ElencoNazione In Managers.Elenchi.Instance.NazioniAtleti
                If nazione Is Nothing Then
                    Continue For
                End If

                For Each at As Dati.ElencoAtleta In Managers.Elenchi.Instance.GetAtleti(nazione.Codice).Values
                    If String.Compare(atleta.GetNome, at.GetNome, True) = 0 Then
                        atleta.Tessera = at.Tessera
                        modifiche += 1
                        Exit For
                    End If
                Next
            Next
        Next
        MessageBox.Show(LM.T("Modificati {0} atleti", modifiche), LM.T("Cerca Tessere"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.RefreshGrid()
    End Sub

    ''' <summary>
    ''' Shows the entry's name, club and card beside the directory candidate's number, name, club
    ''' and card. It returns Yes, No or Cancel for the caller to act on.
    ''' </summary>
    Private Function MostraMessaggioTessere(ByVal atleta As Dati.DatiAtleta, ByVal at As Dati.ElencoAtleta, ByVal text As String) As DialogResult
        Dim atlIsc As String = LM.T("Iscrizione: {0} - Soc: {1} - Card: {2}", atleta.GetNome, atleta.CodiceSocieta, atleta.CalleRo)
        Dim atlFound As String = LM.T("Tessera Trovata: {0} - {1} - Soc: {2} - Card: {3}", at.Tessera, at.GetNome, at.CodiceSocieta, at.CalleRo)

        Dim msg As String = text & vbNewLine & vbNewLine & atlIsc & vbNewLine & vbNewLine & atlFound & vbNewLine & vbNewLine & LM.T("Utilizzare questo numero di tessera?")

        Return MessageBox.Show(msg, LM.T("Ricerca Tessere Mancanti"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
    End Function

    ''' <summary>
    ''' Upper-cases the first and last names of every non-vacant entrant. The grid is repainted even
    ''' if the user answers No.
    ''' </summary>
    Private Sub mnuNomiTuttoMaiuscolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNomiTuttoMaiuscolo.Click
        If MsgBox(LM.T("Convertire i nomi in maiuscolo?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Obterex") = MsgBoxResult.Yes Then
            For Each atleta As Dati.DatiAtleta In AtletiList
                If atleta.Vacante Then
                    Continue For
                End If

                atleta.Nome = StrConv(atleta.Nome, VbStrConv.Uppercase)
                atleta.Cognome = StrConv(atleta.Cognome, VbStrConv.Uppercase)
            Next
        End If

        Me.GridAtleti.Refresh()
    End Sub

    Private Sub mnuNomiMinuscolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNomiMinuscolo.Click
        If MsgBox(LM.T("Convertire i nomi in minuscolo (prima lettera maiuscola)?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Obterex") = MsgBoxResult.Yes Then
            For Each atleta As Dati.DatiAtleta In AtletiList
                If atleta.Vacante Then
                    Continue For
                End If

                ' Lower-casing first means ProperCase sees a uniform input. For example, "ROSSI"
                ' becomes "rossi" and then "Rossi".
                atleta.Nome = StrConv(StrConv(atleta.Nome, VbStrConv.Lowercase), VbStrConv.ProperCase)
                atleta.Cognome = StrConv(StrConv(atleta.Cognome, VbStrConv.Lowercase), VbStrConv.ProperCase)
                ' Surnames with apostrophes are passed through GetCognome so the part after each
                ' apostrophe is capitalised too.
                If atleta.Cognome.Contains("'") Then
                    atleta.Cognome = GetCognome(atleta.Cognome)
                End If
            Next
        End If

        Me.GridAtleti.Refresh()
    End Sub

    ''' <summary>
    ''' Capitalises each apostrophe-separated part and joins the parts again with apostrophes. For
    ''' example, "D'angelo" splits into "D" and "angelo" and comes back as "D'Angelo". On any
    ''' exception, the input is returned unchanged.
    ''' </summary>
    Private Function GetCognome(ByVal cognome As String) As String
        Try
            Dim tagli As String() = cognome.Split("'"c)
            Dim nuovo As String = ""
            For Each taglio As String In tagli
                nuovo = String.Format("{0}{1}{2}", nuovo, IIf(String.IsNullOrEmpty(nuovo), "", "'"), StrConv(taglio, VbStrConv.ProperCase))
            Next
            Return nuovo
        Catch ex As Exception
            Return cognome
        End Try
    End Function

    ''' <summary>
    ''' Puts surnames in upper case and first names in proper case, for example "Mario ROSSI".
    ''' </summary>
    Private Sub mnuMainuscoloMinuscolo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMainuscoloMinuscolo.Click
        If MsgBox(LM.T("Convertire i cognomi in maiuscolo e i nomi in minuscolo?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Obterex") = MsgBoxResult.Yes Then
            For Each atleta As Dati.DatiAtleta In AtletiList
                If atleta.Vacante Then
                    Continue For
                End If

                atleta.Nome = StrConv(StrConv(atleta.Nome, VbStrConv.Lowercase), VbStrConv.ProperCase)
                atleta.Cognome = StrConv(atleta.Cognome, VbStrConv.Uppercase)
            Next
        End If
        Me.GridAtleti.Refresh()
    End Sub

    Private Sub mnuRicaricaNomiDaElenco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRicaricaNomiDaElenco.Click
        If MsgBox(LM.T("Ricaricare i nomi dall'elenco atleti?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Obterex") = MsgBoxResult.Yes Then
            Me.RicaricaDati(False)
        End If
    End Sub

    Private Sub mnuRicaricaTuttiDati_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRicaricaTuttiDati.Click
        If MsgBox(LM.T("Ricaricare tutti i dati atleti dall'elenco (nome,nazione,società,si-card,data)?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Obterex") = MsgBoxResult.Yes Then
            Me.RicaricaDati(True)
        End If
    End Sub

    ''' <summary>
    ''' Reloads data for each non-vacant entrant that has a membership number, by looking the number
    ''' up in the directory of the entrant's club nation. An empty nation is treated as "ITA". The
    ''' names are always replaced. With tuttiDati, the birth date, card, nation, ranking id, sex,
    ''' competitive flag and club are replaced as well. Entrants whose nation has no directory, or
    ''' whose number is not found, are left as they are.
    ''' </summary>
    Private Sub RicaricaDati(ByVal tuttiDati As Boolean)
        For Each atleta As Dati.DatiAtleta In AtletiList
            If atleta.Vacante Then
                Continue For
            End If

            If String.IsNullOrEmpty(atleta.Tessera) Then
                Continue For
            End If


            Dim elAt As Dati.ElencoAtleta = Nothing
            Dim naz As String = atleta.NazioneSocieta
            If String.IsNullOrEmpty(naz) Then
                naz = "ITA"
            End If
            Dim hash As Dictionary(Of String, Dati.ElencoAtleta) = Managers.Elenchi.Instance.GetAtleti(naz)
            If hash Is Nothing Then
                Continue For
            End If

            If hash.TryGetValue(atleta.Tessera, elAt) Then
                atleta.Nome = elAt.Nome
                atleta.Cognome = elAt.Cognome
                If tuttiDati Then
                    atleta.Data = elAt.Data
                    atleta.CalleRo = elAt.CalleRo
                    atleta.Nazione = elAt.Nazione
                    atleta.WRE = elAt.Iof
                    ' Directory codes other than "M" and "F" map to the undetermined sex.
                    If elAt.Sesso = "M" Then
                        atleta.Sesso = Obterex.Engine.Enums.TypeSesso.M
                    ElseIf elAt.Sesso = "F" Then
                        atleta.Sesso = Obterex.Engine.Enums.TypeSesso.F
                    Else
                        atleta.Sesso = Obterex.Engine.Enums.TypeSesso.U
                    End If
                    atleta.Agonista = elAt.Agonista

                    Dim soc As Dati.ElencoSocieta = Nothing
                    Dim nsoc As String = atleta.NazioneSocieta
                    If String.IsNullOrEmpty(nsoc) Then
                        nsoc = "ITA"
                    End If
                    ' A missing club table skips only the club update. The personal fields above
                    ' are already set for this entrant.
                    Dim hsoc As Dictionary(Of Integer, Dati.ElencoSocieta) = Managers.Elenchi.Instance.GetSocieta(nsoc)
                    If hsoc Is Nothing Then
                        Continue For
                    End If

                    If hsoc.TryGetValue(elAt.CodiceSocieta, soc) Then
                        atleta.CodiceSocieta = soc.Codice
                        atleta.Societa = soc.Nome
                    End If
                End If
            End If
        Next

        Me.RefreshGrid()
    End Sub

    ''' <summary>
    ''' Replaces each non-vacant entrant's club name with the directory name for the same nation and
    ''' club code. Entrants whose code is not found keep their current name.
    ''' </summary>
    Private Sub mnuRicaricaNomeSocieta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRicaricaNomeSocieta.Click
        For Each atleta As Dati.DatiAtleta In AtletiList
            If atleta.Vacante Then
                Continue For
            End If

            Dim soc As Dati.ElencoSocieta = Nothing
            If Managers.Elenchi.Instance.GetSocieta(atleta.NazioneSocieta).TryGetValue(atleta.CodiceSocieta, soc) Then
                atleta.Societa = soc.Nome
            End If
        Next

        Me.RefreshGrid()
    End Sub

    Private Sub mnuStampaElencoVisualizzato_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaElencoVisualizzato.Click
        Dim atleti As New List(Of Dati.DatiAtleta)
        ' A visible full grid means the whole list is printed. Otherwise, the filtered list that
        ' is being shown is printed.
        If Me.GridAtleti.Visible Then
            atleti.AddRange(AtletiList)
        Else
            atleti.AddRange(AtletiFiltroList)
        End If

        If atleti.Count > 0 Then
            frmMain.Instance.StampaElenco(atleti, True, "LISTA ATLETI")
        Else
            MessageBox.Show(LM.T("Nessun atleta da stampare."), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub mnuStampaStatisticheCategoriePercorsi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampaStatisticheCategoriePercorsi.Click
        frmMain.Instance.StampaStatistichePercorsi()
    End Sub

    ''' <summary>
    ''' Column visibility is applied again only when the configuration dialog is confirmed with OK.
    ''' </summary>
    Private Sub mnuConfiguraColonne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConfiguraColonne.Click
        Dim frm As New FrmConfiguraColonne
        Dim res As DialogResult = frm.ShowDialog()
        If res <> Windows.Forms.DialogResult.OK Then
            Return
        End If

        NascondiColonne()
    End Sub
    
    ''' <summary>
    ''' Reads the dialog's grid (row 0 is the header) as pairs of category key and count, and
    ''' appends that many vacant slots per category to AtletiList. An unknown category stops the
    ''' whole run without the summary or the refresh. A count that cannot be read skips that row.
    ''' </summary>
    Private Sub mnuCreaSpaziLiberi_Click(sender As Object, e As EventArgs) Handles mnuCreaSpaziLiberi.Click
        Dim frm As New frmCreaSpaziLiberi
        If frm.ShowDialog = Windows.Forms.DialogResult.Cancel Then
            Return
        End If

        ' The race is given the current working list before CreaVacante is called for the new
        ' slots.
        Gara.TempAtleti = AtletiList
        Dim cont As Integer = 0
        For i As Integer = 1 To frm.Grid.RowsCount - 1
            Dim key As String = frm.Grid(i, 0).Value
            Dim categoria As Dati.DatiCategoria = Me.Gara.GetCategoria(key)
            If categoria Is Nothing Then
                Return
            End If

            Dim numeroOK As Integer
            Try
                numeroOK = frm.Grid(i, 1).Value
            Catch ex As Exception
                Continue For
            End Try

            For m As Integer = 1 To numeroOK
                ' Reaching the entrant limit ends only the current category's loop. Later rows
                ' reach the same check and show the warning again.
                If AtletiList.Count >= Module1.MaxAtleti Then
                    MsgBox(LM.T("Impossibile inserire ulteriori concorrenti."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
                    Exit For
                End If
                Dim atleta As Dati.DatiAtleta = Gara.CreaVacante(categoria, False)
                ' For the main race of a multi-race project, each new slot is enrolled in every
                ' race of the project.
                If Gara.IsMain Then
                    For Each g As Dati.DatiGaraHeader In MyEngine.Instance.Progetto.Gare
                        atleta.Iscrizioni.Add(g.IdGara)
                    Next
                End If
                AtletiList.Add(atleta)
                cont += 1
            Next
        Next
        MessageBox.Show(LM.T("Creati {0} spazi liberi", cont), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.RefreshGrid()
    End Sub

    ''' <summary>
    ''' Deletes the entrants that are currently displayed: the whole list when the full grid is
    ''' visible, otherwise only the filtered entries, which are removed from both lists.
    ''' </summary>
    Private Sub CancellaTuttiToolStripMenuItem_Click(ByVal Sender As Object, ByVal e As EventArgs) Handles mnuCancellaTutti.Click
        If MessageBox.Show(LM.T("Cancellare tutti gli atleti visualizzati?"), LM.T("ATTENZIONE!"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.No Then
            Return
        End If

        If Me.GridAtleti.Visible Then
            For Each at As Dati.DatiAtleta In AtletiList
                ' Each entry is first removed from this race's enrollment on the underlying
                ' athlete, so multi-race athletes keep their other races.
                Me.RimuoviAtletaMD(at)
            Next
            AtletiList.Clear()
        Else
            For Each at As Dati.DatiAtleta In AtletiFiltroList
                Me.RimuoviAtletaMD(at)
                AtletiList.Remove(at)
            Next
            AtletiFiltroList.Clear()
        End If
        Me.SelectedGrid.Refresh()
    End Sub

    ''' <summary>
    ''' Adds to the club directory every club code used by an entrant that the directory does not
    ''' yet hold for that nation. A table is created for a nation that has none. The directory is
    ''' then saved, even when nothing was added.
    ''' </summary>
    Private Sub mnuSalvaSocietaElenco_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSalvaSocietaElenco.Click
        Dim cont As Integer = 0
        For Each at As Dati.DatiAtleta In AtletiList
            If Not Managers.Elenchi.Instance.Societa.ContainsKey(at.NazioneSocieta) Then
                Managers.Elenchi.Instance.Societa(at.NazioneSocieta) = New Dictionary(Of Integer, Dati.ElencoSocieta)
            End If
            Dim hash As Dictionary(Of Integer, Dati.ElencoSocieta) = Managers.Elenchi.Instance.Societa(at.NazioneSocieta)
            If hash.ContainsKey(at.CodiceSocieta) Then Continue For

            Dim soc As New Dati.ElencoSocieta
            soc.Codice = at.CodiceSocieta
            soc.Nome = at.Societa
            soc.Nazione = at.NazioneSocieta
            hash(at.CodiceSocieta) = soc
            cont += 1
        Next

        Managers.Elenchi.Instance.SalvaSocietaDB()

        MessageBox.Show(LM.T("Aggiunte {0} società", cont), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Only entries that wrap another athlete are affected: this race's id is removed from the
    ''' wrapped athlete's enrollments. Any other entry is left unchanged.
    ''' </summary>
    Public Sub RimuoviAtletaMD(ByVal atleta As Dati.DatiAtleta)
        Dim atMd As Dati.DatiAtletaMD = TryCast(atleta, Dati.DatiAtletaMD)
        If atMd IsNot Nothing Then
            atMd.MyAtleta.Iscrizioni.Remove(Gara.IdGara)
        End If
    End Sub

    ''' <summary>
    ''' Opens the card reader window once and subscribes to its card and close events. A later click
    ''' while the window is open does nothing.
    ''' </summary>
    Private Sub cmdSI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSI.Click
        If FormSI IsNot Nothing Then
            Exit Sub
        End If
        FormSI = New Reader.Forms.FrmCard
        FormSI.Show()

        AddHandler FormSI.OnCardIn, AddressOf Me.OnCardIn
        AddHandler FormSI.OnClose, AddressOf Me.OnSIClose
    End Sub

    ''' <summary>
    ''' Each card read creates a new entry through AggiungiNuovo, unless an edit is in progress.
    ''' </summary>
    Private Sub OnCardIn(ByVal card As Integer)
        If ModificaInProgress Then
            Exit Sub
        End If
        Me.AggiungiNuovo(card)
    End Sub

    ''' <summary>
    ''' Unsubscribes both handlers and clears the field, so the next click on cmdSI can open a new
    ''' reader window.
    ''' </summary>
    Private Sub OnSIClose()
        RemoveHandler FormSI.OnCardIn, AddressOf Me.OnCardIn
        RemoveHandler FormSI.OnClose, AddressOf Me.OnSIClose
        Me.FormSI = Nothing
    End Sub

End Class
