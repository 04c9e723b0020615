' Tool actions for the athletes form, mostly driven from menus. They look up athlete details by
' CalleRo across every nation's athlete list and open single-instance search and course-check
' windows whose UpdateChanged events refill AtletiFiltroList and swap GridAtleti for GridFiltro.
' Other actions edit an athlete's club, trim names, run checks, and rewrite the master athlete
' list from the current race. Selected athletes can also be duplicated into another category, and
' server notifications arriving on other threads are marshalled onto the UI thread before the grid
' is refreshed.
Imports Obterex.Engine.Dati
Imports Obterex.Engine
Imports Obterex.Engine.Managers
Imports Obterex.Net
Imports SiData4Lib
Imports SourceGrid
Imports Obterex.Engine.Utility

Partial Public Class frmAtleti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds at most one live check window; a hidden one is dropped and rebuilt on the next menu
    ''' click.
    ''' </summary>
    Private FormControlloSI As frmControlloCardPercorsi
    ''' <summary>
    ''' Set from the frmFrazione dialog just before Controllo(TipoControllo.SprintRelay) runs.
    ''' </summary>
    Private Frazione As Integer

    ''' <summary>
    ''' When at is Nothing a fresh DatiAtleta is created, and CalleRo is set in every case, so with
    ''' no match only CalleRo is filled. Exit For at the end of a match leaves only the inner loop,
    ''' so the scan goes on through the remaining nations and a later match overwrites earlier
    ''' fields.
    ''' </summary>
    Private Function LoadAtletaFromCard(ByVal at As DatiAtleta, ByVal callero As Integer) As DatiAtleta
        If at Is Nothing Then
            at = New DatiAtleta
        End If
        at.CalleRo = callero

        For Each nz In Elenchi.Instance.NazioniAtleti
            For Each Atleta In Elenchi.Instance.GetAtleti(nz.Codice).Values
                If Atleta.CalleRo = callero Then
                    at.Nome = Atleta.Nome
                    at.Cognome = Atleta.Cognome
                    at.CodiceSocieta = Atleta.CodiceSocieta
                    at.NazioneSocieta = nz.Codice
                    ' The club name comes from the same nation's club list; if no code matches,
                    ' Societa keeps whatever value at already had.
                    For Each s In Elenchi.Instance.GetSocieta(nz.Codice).Values
                        If at.CodiceSocieta = s.Codice Then
                            at.Societa = s.Nome
                            Exit For
                        End If
                    Next
                    at.Data = Atleta.Data
                    at.Nazione = Atleta.Nazione
                    at.Tessera = Atleta.Tessera
                    at.Agonista = Atleta.Agonista
                    at.Sesso = Atleta.GetSesso()
                    Exit For
                End If
            Next
        Next

        Return at
    End Function

#Region "Filtro"

    Private FrmCerca As FrmCercaFiltro

    Private Sub MnuCerca_Click(sender As Object, e As EventArgs) Handles MnuCerca.Click
        ' A visible search window is left as is; a closed or hidden one is discarded so a new one
        ' starts from AtletiList.
        If FrmCerca IsNot Nothing Then
            If FrmCerca.Visible Then
                Return
            Else
                FrmCerca = Nothing
            End If
        End If

        FrmCerca = New FrmCercaFiltro(AtletiList)
        FrmCerca.Show()

        AbilitaFiltri()

        ' The handler is attached to each newly created window, so only the current instance
        ' drives UpdateFiltro.
        AddHandler FrmCerca.UpdateChanged, AddressOf UpdateFiltro

    End Sub

    Private Sub UpdateFiltro()
        If FrmCerca Is Nothing Then
            Return
        End If
        ' The filtered grid replaces the main one, and DoEvents lets the swap and refresh paint
        ' before control returns to the search window.
        GridAtleti.Visible = False
        GridFiltro.Visible = True
        AtletiFiltroList.Clear()
        AtletiFiltroList.AddRange(FrmCerca.AtletiFiltrati)
        GridFiltro.Refresh()
        Application.DoEvents()
    End Sub

#End Region

    Private Sub mnuCompatibilitaPercorso_Click(sender As Object, e As EventArgs) Handles mnuCompatibilitaPercorso.Click
        If FormControlloSI IsNot Nothing Then
            If FormControlloSI.Visible Then
                Return
            Else
                FormControlloSI = Nothing
            End If
        End If

        FormControlloSI = New frmControlloCardPercorsi
        FormControlloSI.Show()

        AddHandler FormControlloSI.UpdateChanged, AddressOf UpdateControlloSI

    End Sub

    Private Sub UpdateControlloSI()
        If FormControlloSI Is Nothing Then
            Return
        End If
        ' Shares GridFiltro and AtletiFiltroList with the search filter, so whichever window
        ' updated last decides what is shown.
        GridAtleti.Visible = False
        GridFiltro.Visible = True
        AtletiFiltroList.Clear()
        AtletiFiltroList.AddRange(FormControlloSI.AtletiFiltrati)
        GridFiltro.Refresh()
        Application.DoEvents()
    End Sub

    Private Sub cmdSocieta_click(sender As SourceGrid.CellContext, e As System.EventArgs)
        ' Grid rows are offset by one from list indexes: with three selected athletes, row 3 maps
        ' to item 2, and the Count check keeps the index inside the list.
        If sender.Position.Row <= SelectedList.Count Then
            Dim at As DatiAtleta
            at = SelectedList.Item(sender.Position.Row - 1)
            If at Is Nothing Then Exit Sub
            Dim f As New FrmSelezionaSocieta(at.CodiceSocieta, at.SocietaEx, at.NazioneSocieta)
            ' Club code, name and nation change only when the dialog returns OK.
            If f.ShowDialog = DialogResult.OK Then
                at.CodiceSocieta = f.Societa.Codice
                at.Societa = f.Societa.Nome
                at.NazioneSocieta = f.Nazione.Codice
                SelectedGrid.Refresh()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shared, so the last window state and bounds persist across instances of this form.
    ''' </summary>
    Private Shared MaxEnable As Boolean
    Private Shared X As Integer
    Private Shared Y As Integer
    Private Shared W As Integer
    Private Shared H As Integer


    Private Sub SalvaPosizioni()
        ' Records whether the form is maximized, together with its current left, top, width and
        ' height.
        If Me.WindowState = FormWindowState.Maximized Then
            MaxEnable = True
        Else
            MaxEnable = False
        End If
        X = Me.Left
        Y = Me.Top
        W = Me.Width
        H = Me.Height
    End Sub


    Private Sub Frm_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1039")
    End Sub


    Friend Sub ServerUpdateAtleti(ByVal msg As String)
        ' Calls from another thread are run synchronously on the UI thread through Invoke; the
        ' message text is not used by the refresh.
        If Me.InvokeRequired Then
            Dim d As New ORHttpServer.DUpdateAtleti(AddressOf ServerUpdateAtletiEx)
            Me.Invoke(d, New Object() {msg})
        Else
            ServerUpdateAtletiEx(msg)
        End If
    End Sub

    Private Sub ServerUpdateAtletiEx(ByVal msg As String)
        RefreshGrid()
    End Sub

    Private Sub mnuTrim_Click(sender As Object, e As EventArgs) Handles mnuTrim.Click
        ' Edits the athletes in place, then redraws the grid so the trimmed values show.
        For Each a In AtletiList
            a.Nome = a.Nome.Trim
            a.Cognome = a.Cognome.Trim
            a.Societa = a.Societa.Trim
        Next
        RefreshGrid()
    End Sub

    Private Sub cmdCerca_Click(sender As Object, e As EventArgs) Handles cmdCerca.Click
        ' The toolbar button reuses the menu handler, so it follows the same single-window rule.
        MnuCerca_Click(Nothing, Nothing)
    End Sub

#Region "Controlli"

    Private Sub mnuComponentiSprintRelay_Click(sender As Object, e As EventArgs) Handles mnuComponentiSprintRelay.Click
        Dim frm As New frmFrazione("Controllo frazione femminile")
        If frm.ShowDialog = DialogResult.OK Then
            Frazione = frm.Frazione
            Controllo(TipoControllo.SprintRelay)
        End If

    End Sub

    ''' <summary>
    ''' Replaces the whole master athlete list with the race's athletes, grouped by NazioneSocieta,
    ''' then saves it to the database.
    ''' </summary>
    Private Sub mnuSalvaAtletiNellElenco_Click(sender As Object, e As EventArgs) Handles mnuSalvaAtletiNellElenco.Click
        If Gara Is Nothing Then Return
        If MessageBox.Show("L'elenco atleti attuale verrà cancellato, continuare?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return

        Dim dic As New Dictionary(Of String, List(Of DatiAtleta))
        For Each at In Gara.Atleti.Values
            Dim key As String = at.NazioneSocieta

            Dim list As List(Of DatiAtleta) = Nothing
            ' A list is created the first time a given NazioneSocieta value is seen.
            If Not dic.TryGetValue(key, list) Then
                list = New List(Of DatiAtleta)
                dic(key) = list
            End If

            list.Add(at)
        Next

        'Salva
        Elenchi.Instance.Atleti.Clear()
        For Each key In dic.Keys
            Dim list = dic(key)
            Dim elencoatleti As New Dictionary(Of String, ElencoAtleta)
            For Each at In list
                Dim eat As New ElencoAtleta
                eat.Tessera = at.Tessera
                ' Tessera falls back to WRE; the resulting value becomes the dictionary key.
                If String.IsNullOrEmpty(eat.Tessera) Then eat.Tessera = at.WRE
                eat.CodiceSocieta = at.CodiceSocieta
                eat.Cognome = at.Cognome
                eat.Nome = at.Nome
                eat.Nazione = at.Nazione
                eat.Sesso = at.SessoEditor
                eat.CalleRo = at.CalleRo
                eat.Iof = at.WRE
                eat.NazioneSocieta = at.NazioneSocieta
                eat.Data = at.Data
                eat.Agonista = at.Agonista
                eat.CodiceSocieta = at.CodiceSocieta

                ' Athletes with neither Tessera nor WRE are left out, and within one nation a
                ' repeated key keeps the last athlete.
                If String.IsNullOrEmpty(eat.Tessera) Then Continue For


                ' Both nation fields are forced to the group key, whatever the athlete record
                ' held.
                eat.NazioneDB = key
                eat.NazioneSocieta = key
                elencoatleti(eat.Tessera) = eat
            Next
            Elenchi.Instance.Atleti(key) = elencoatleti
        Next

        Elenchi.Instance.SalvaAtletiDB()
    End Sub

    Private Sub mnuControlloOmonimi_Click(sender As Object, e As EventArgs) Handles mnuControlloOmonimi.Click
        Controllo(TipoControllo.Omonimi)
        AbilitaFiltri()
    End Sub

    Private Sub mnuControlliCertificatiMedici_Click(sender As Object, e As EventArgs) Handles mnuControlliCertificatiMedici.Click
        Controllo(TipoControllo.Certificati)
        AbilitaFiltri()
    End Sub

#End Region

    Private Sub mnuDuplicaMD_Click(sender As Object, e As EventArgs) Handles mnuDuplicaMD.Click
        ' Works only on the rows currently selected in SelectedGrid.
        If SelectedGrid.SelectedDataRows.Length <= 0 Then
            MessageBox.Show(LM.T("Selezionare un atleta"), LM.T("Duplica"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        Dim frm As New FrmSelCategorie
        frm.ShowDialog()
        ' A dialog closed without choosing a category leaves Categoria as Nothing and nothing is
        ' copied.
        If frm.Categoria Is Nothing Then Return
        Dim ato As DatiAtleta
        For Each at As DatiAtleta In SelectedGrid.SelectedDataRows
            ato = New DatiAtleta
            ato.CopiaDati(at)
            ' Each copy gets its own free bib number and the chosen category name.
            ato.Pettorale = Gara.GetPettoraleLibero
            ato.Categoria = frm.Categoria.Nome
            ' The copy is entered only in the project races the original is not entered in: with
            ' races 1, 2 and 3 and the original in race 1, the copy gets races 2 and 3.
            ato.Iscrizioni.Clear()
            For Each g In MyEngine.Instance.Progetto.Gare
                If Not at.Iscrizioni.Contains(g.IdGara) Then
                    ato.Iscrizioni.Add(g.IdGara)
                End If
            Next
            Me.AtletiList.Add(ato)
        Next
        RefreshGrid()
    End Sub
End Class
