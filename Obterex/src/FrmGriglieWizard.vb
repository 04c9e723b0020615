' A step-by-step wizard that gathers the options for building the start grids of the race held by
' MyEngine.Instance.Gara, then generates those grids. On load it offers to clear existing vacant
' slots and copies the race's stored settings into the controls. It then stacks the page group
' boxes in a fixed order, with only the first one visible. Next hides the current page and shows
' the following one, but first runs ExecAvanti on the page being left, so some choices are written
' straight into the categories before the wizard ends. Finish writes every control back into Gara
' with SalvaOpzioni and builds the grids by society groups or by the normal path. It then shows
' any errors and marks the file modified with a backup saved.
Option Explicit On

Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Public Class FrmGriglieWizard

    'SOLO PER ADESSO
    Public MostraModAvanzata As Boolean = False

    ''' <summary>
    ''' Fetched from MyEngine.Instance on each access rather than held in a field, so every read and
    ''' write in this form targets the engine's current race.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    'Gestione gruppi di controlli
    Private Pagine As List(Of GroupBox) = New List(Of GroupBox)
    ''' <summary>
    ''' Index into Pagine of the page now shown; UltimaPagina is fixed in Load as Pagine.Count - 1
    ''' and drives the enabling of Next and Finish.
    ''' </summary>
    Private PaginaCorrente As Integer = 0
    Private UltimaPagina As Integer = 0

    Private Sub FrmGriglieWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        'Carica dati estrapolati
        CheckAtleti()
        CaricaOpzioni()

        'Gestione pagine controlli
        Pagine.Add(GroupPaginaVacanti)
        Pagine.Add(GroupPaginaMinutiDistacco)
        Pagine.Add(GroupPaginaPartenzaPercorsi)
        Pagine.Add(GroupPartenzeCategorie)
        Pagine.Add(GroupPaginaListaBase)
        ' The condition is constant, so GroupBlocchi is always in the sequence, giving seven pages
        ' in all (UltimaPagina = 6, title "Step 1/7" at start).
        If True Then
            Pagine.Add(GroupBlocchi)
        End If
        Pagine.Add(GroupFine)

        UltimaPagina = Pagine.Count - 1
        ' Starts at 1 so the first page keeps its place and visibility; every other page is hidden
        ' and moved onto the same spot, taking the top of GroupPaginaPartenzaPercorsi, which keeps
        ' its own designer position when its turn comes.
        For i As Integer = 1 To UltimaPagina
            Pagine(i).Visible = False
            Pagine(i).Left = GroupPaginaVacanti.Left
            Pagine(i).Top = GroupPaginaPartenzaPercorsi.Top
        Next
        ' On the first page there is nothing to go back to, and Finish is enabled only once the
        ' last page is reached.
        cmdIndietro.Enabled = False
        cmdFine.Enabled = False

        'Aggiorna dinamicamente il titolo
        UpdateTitle()
    End Sub

    Private Sub CheckAtleti()
        ' Only when the race already holds vacant slots is the user asked; answering No keeps them
        ' and the wizard continues anyway.
        If Gara.ControllaVacanti Then
            If MsgBox(LM.T("Alcuni spazi vuoti (vacanti) risultano già inseriti. Cancellare quelli già esistenti?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, LM.T("Griglie")) = MsgBoxResult.Yes Then
                Gara.CancellaVacanti()
            End If
        End If
    End Sub

    Private Sub cmdAvanti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAvanti.Click
        'Vai alla prossima pagina
        If Not ExecAvanti(PaginaCorrente) Then Exit Sub
        Pagine(PaginaCorrente).Visible = False
        PaginaCorrente += 1
        Pagine(PaginaCorrente).Visible = True

        cmdIndietro.Enabled = True
        ' Reaching the last page swaps Next for Finish, so grids can only be created after walking
        ' through every page.
        If PaginaCorrente = UltimaPagina Then
            cmdAvanti.Enabled = False
            cmdFine.Enabled = True
        End If


        UpdateTitle()
    End Sub

    Private Sub cmdIndietro_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdIndietro.Click
        'Torna una pagina indietro
        If Not ExecIndietro(PaginaCorrente) Then Exit Sub
        Pagine(PaginaCorrente).Visible = False
        PaginaCorrente -= 1
        Pagine(PaginaCorrente).Visible = True

        cmdAvanti.Enabled = True
        ' Back on the first page, Finish is disabled again even though it was enabled on the last
        ' page.
        If PaginaCorrente = 0 Then
            cmdIndietro.Enabled = False
            cmdFine.Enabled = False
        End If

        UpdateTitle()
    End Sub

    Private Sub cmdFine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFine.Click
        'Salva opzioni e crea griglia
        SalvaOpzioni()

        Dim errori As List(Of DatiErrore)
        ' With society groups the grids come from CreaGriglieGruppi. Otherwise
        ' frmMain.CreaVacantiGriglia runs first, and if it returns False the form closes with no
        ' grids made, no modified flag and no backup, though the options are already saved.
        If chkUsaGruppi.Checked Then
            errori = Gara.CreaGriglieGruppi
        Else
            If Not frmMain.CreaVacantiGriglia() Then
                Me.Close()
                Exit Sub
            End If
            errori = Gara.CreaGriglie
        End If
        ' The error list is shown modally, and the file is marked modified and backed up
        ' afterwards whether errors occurred or not.
        If errori.Count > 0 Then
            Dim f As New FrmLog(errori)
            f.ShowDialog
        End If

        frmMain.Instance.ModificaFile()
        frmMain.Instance.SalvaBackupStato(TypeStatoGara.Griglie)

        Me.Close()
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        ' Closes without SalvaOpzioni, but values that ExecAvanti already wrote into the
        ' categories on earlier pages stay applied.
        Me.Close()
    End Sub

    Private Sub cmdModAvanzata_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdModAvanzata.Click
        ' Like Annulla, this leaves the options unsaved; only the flag tells the opener which
        ' button closed the form.
        MostraModAvanzata = True
        Me.Close()
    End Sub

    Private Sub UpdateTitle()
        ' The step shown is one-based, so PaginaCorrente 0 with seven pages reads "Step 1/7"; both
        ' numbers are passed to LM.T as format arguments.
        Me.Text = LM.T("Griglie Wizard - Step {0}/{1}", PaginaCorrente + 1, Pagine.Count)
    End Sub

    ''' <summary>
    ''' Mirrors SalvaOpzioni setting by setting, so an option added to one must be added to the
    ''' other.
    ''' </summary>
    Private Sub CaricaOpzioni()
        'Spazi vacanti
        chkStessiSpaziLiberi.Checked = Gara.GriglieStessiVacanti
        UDSpazi.Value = Gara.GriglieVacanti
        UDSpaziFine.Value = Gara.GriglieVacantiFine
        chkAggiungiSpaziLiberi.Checked = Gara.GriglieAggiungiVacantiAuto
        chkUsaStessoIntervallo.Checked = Gara.GriglieStessoIntervallo
        UDIntervalli.Value = Gara.GriglieIntervallo

        '30 sec
        chkUsaIntervallo30Sec.Checked = Gara.Griglie30Sec

        'Partenza percorsi
        chkAbbinamentoPercorsiAutomatico.Checked = Gara.GriglieCalcolaPartenzaPercorsi
        optPartenzaPercorsiPariDispari.Checked = Gara.GrigliePercorsiPariDispari
        ' One stored boolean drives both option buttons: True selects odd/even, False selects the
        ' minutes mode.
        optPartenzaPercorsiMinuti.Checked = Not Gara.GrigliePercorsiPariDispari
        UDIntervalloPercorsi.Value = Gara.GrigliePercorsiMinuti

        'Ordine automatico categorie
        chkOrdineAutomaticoCategorie.Checked = Gara.GriglieOrdineAutomaticoCategorie
        ' Enabled states are set by hand here because assigning a Checked value equal to the
        ' current one does not raise CheckedChanged.
        cmdModificaOridineCat.Enabled = Not chkOrdineAutomaticoCategorie.Checked

        'Liste base
        chkUsaListaBase.Checked = Gara.GriglieUsaListaBase
        chkListaBaseOrdineInverso.Checked = Gara.GriglieListaBaseOrdineinverso
        cmdAbbinaListe.Enabled = Gara.GriglieUsaListaBase

        'Separa atleti
        lblNonSeparare.Enabled = Gara.GriglieSeparaAtletiSoc
        UDNonSeparare.Enabled = Gara.GriglieSeparaAtletiSoc
        chkAggiungiSpaziLiberi.Enabled = Gara.GriglieSeparaAtletiSoc
        ChkSeparaAtleti.Checked = Gara.GriglieSeparaAtletiSoc
        UDNonSeparare.Value = Gara.GriglieNonSeparare

        'Dividi per gruppi società
        optGruppiAutomatici.Checked = Gara.GriglieGruppiAutomatici
        optGruppiPredefiniti.Checked = Not Gara.GriglieGruppiAutomatici
        ' Stored as "random order" but shown as "keep order", so the value is inverted here and
        ' inverted back in SalvaOpzioni.
        chkGruppiMantieniOrdine.Checked = Not Gara.GriglieGruppiOrdineCasuale
        udGruppi.Value = Gara.GriglieGruppi
        chkUsaGruppi.Checked = Gara.GriglieUsaGruppi
        ' Called directly so the group controls get their enabled state even when the assigned
        ' value did not change the checkbox.
        chkUsaGruppi_CheckedChanged(Nothing, Nothing)

        'Gruppi atleti
        Dim V4 = VerificaV4(False)
        ' If both society groups and athlete groups were stored as True, this assignment raises
        ' chkGruppiAtleti_CheckedChanged, which unchecks chkUsaGruppi, so athlete groups win;
        ' VerificaV4 only decides whether the box is visible.
        chkGruppiAtleti.Checked = Gara.GriglieGruppiAtleti
        chkGruppiAtleti.Visible = V4
    End Sub

    Private Sub SalvaOpzioni()
        Gara.GriglieStessiVacanti = chkStessiSpaziLiberi.Checked
        Gara.GriglieVacanti = UDSpazi.Value
        Gara.GriglieVacantiFine = UDSpaziFine.Value
        Gara.GriglieAggiungiVacantiAuto = chkAggiungiSpaziLiberi.Checked
        Gara.GriglieStessoIntervallo = chkUsaStessoIntervallo.Checked
        Gara.GriglieIntervallo = UDIntervalli.Value

        Gara.Griglie30Sec = chkUsaIntervallo30Sec.Checked

        Gara.GriglieCalcolaPartenzaPercorsi = chkAbbinamentoPercorsiAutomatico.Checked
        ' Only the odd/even choice is stored; the minutes mode is read back as its complement in
        ' CaricaOpzioni.
        Gara.GrigliePercorsiPariDispari = optPartenzaPercorsiPariDispari.Checked
        Gara.GrigliePercorsiMinuti = UDIntervalloPercorsi.Value

        Gara.GriglieOrdineAutomaticoCategorie = chkOrdineAutomaticoCategorie.Checked

        Gara.GriglieUsaListaBase = chkUsaListaBase.Checked
        Gara.GriglieListaBaseOrdineinverso = chkListaBaseOrdineInverso.Checked

        Gara.GriglieSeparaAtletiSoc = ChkSeparaAtleti.Checked
        Gara.GriglieNonSeparare = UDNonSeparare.Value

        Gara.GriglieGruppiAutomatici = optGruppiAutomatici.Checked
        Gara.GriglieUsaGruppi = chkUsaGruppi.Checked
        Gara.GriglieGruppiOrdineCasuale = Not chkGruppiMantieniOrdine.Checked
        Gara.GriglieGruppi = udGruppi.Value

        Gara.GriglieGruppiAtleti = chkGruppiAtleti.Checked
    End Sub

#Region "Gestione pagine"

    ''' <summary>
    ''' Applies the choices of the page being left to the race data; the list-base, blocks and final
    ''' pages have no branch and pass straight through.
    ''' </summary>
    Private Function ExecAvanti(ByVal page As Integer) As Boolean
        If Pagine(page) Is GroupPaginaVacanti Then
            ' When the same counts apply to all, every category is overwritten; otherwise the
            ' per-category values set in FrmImpostazioniGriglie are left as they are.
            If chkStessiSpaziLiberi.Checked Then
                For Each c As DatiCategoria In Gara.Categorie.Values
                    c.Vacanti = UDSpazi.Value
                    c.VacantiFine = UDSpaziFine.Value
                Next
            End If
        ElseIf Pagine(page) Is GroupPaginaMinutiDistacco Then
            If chkUsaStessoIntervallo.Checked Then
                For Each c As DatiCategoria In Gara.Categorie.Values
                    ' Free-start categories always get interval 0. For example, with UDIntervalli
                    ' at 1, normal categories get 1 and free-start ones 0.
                    If c.PartenzaLibera Then
                        c.Intervallo = 0
                    Else
                        c.Intervallo = UDIntervalli.Value
                    End If
                Next
            End If
        ElseIf Pagine(page) Is GroupPaginaPartenzaPercorsi Then
            If chkAbbinamentoPercorsiAutomatico.Checked Then
                GriglieHelper.AssegnaTempoPercorsiAuto(optPartenzaPercorsiPariDispari.Checked, UDIntervalloPercorsi.Value)
            End If
        ElseIf Pagine(page) Is GroupPartenzeCategorie Then
            If chkOrdineAutomaticoCategorie.Checked Then
                'Riorganizza ordine partenze
                For Each Percorso As DatiPercorso In Gara.Percorsi.Values
                    'Nell'ordine, le categorie del percorso
                    Dim i = 0
                    For Each c As DatiCategoria In Gara.Categorie.Values
                        If c.Percorso = Percorso.Nome Then
                            c.PosGriglia = i
                            i += 1
                        End If
                    Next
                Next

                'Riassegna tempi partenza
                GriglieHelper.AssegnaTempiCategorieAuto(chkUsaIntervallo30Sec.Checked)
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Hook for work on leaving a page backwards; it always allows the move and changes no data.
    ''' </summary>
    Private Function ExecIndietro(ByVal page As Integer) As Boolean
        Return True
    End Function

#End Region

#Region "Vari PULSANTI"

    Private Sub cmdModificaOrdineCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModificaOridineCat.Click
        ' The buttons in this region open the same settings form with different flag combinations,
        ' each passing Usa30Sec for the 30-second mode.
        Dim f As New FrmImpostazioniGriglie(True, False, False, True, False, True, Usa30Sec(), 400)
        f.ShowDialog()
    End Sub

    Private Sub chkAutoSpaziLiberi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStessiSpaziLiberi.CheckedChanged
        ' Manual per-category vacancies are offered only when the common value is not being
        ' applied to all.
        cmdManSpaziLiberi.Enabled = Not chkStessiSpaziLiberi.Checked
    End Sub

    Private Sub cmdManSpaziLiberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdManSpaziLiberi.Click
        Dim f As New FrmImpostazioniGriglie(False, True, False, True, False, False, Usa30Sec(), 400)
        f.ShowDialog()
    End Sub

    Private Sub chkAbbinamentoPercorsiAutomatico_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAbbinamentoPercorsiAutomatico.CheckedChanged
        cmdAbbinamentoPercorsi.Enabled = Not chkAbbinamentoPercorsiAutomatico.Checked
    End Sub

    Private Sub cmdAbbinamentoPercorsi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbinamentoPercorsi.Click
        Dim f As New FrmPartenzaPercorsi(optPartenzaPercorsiPariDispari.Checked, UDIntervalloPercorsi.Value)
        f.ShowDialog()
    End Sub

    Private Sub chkUsaStessoIntervallo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsaStessoIntervallo.CheckedChanged
        cmdIntervalloSingoleCategorie.Enabled = Not chkUsaStessoIntervallo.Checked
    End Sub

    Private Sub chkUsaIntervallo30Sec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsaIntervallo30Sec.CheckedChanged
        ' With 30-second starts the common interval field is disabled, though its value is still
        ' saved.
        lblIntervallo.Enabled = Not chkUsaIntervallo30Sec.Checked
        UDIntervalli.Enabled = Not chkUsaIntervallo30Sec.Checked
    End Sub
    Private Sub cmdIntervalloSingoleCategorie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntervalloSingoleCategorie.Click
        Dim f As New FrmImpostazioniGriglie(False, False, True, True, False, False, Usa30Sec(), 400)
        f.ShowDialog()
    End Sub

    Private Sub cmdAbbinaListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbbinaListe.Click
        Dim f As New FrmImpostazioniGriglie(False, False, False, True, True, False, Usa30Sec(), 400)
        f.ShowDialog()
    End Sub

    Private Sub chkUsaListaBase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUsaListaBase.CheckedChanged
        cmdAbbinaListe.Enabled = chkUsaListaBase.Checked
    End Sub

    Private Sub cmdRivediImpostazioni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRivediImpostazioni.Click
        Dim f As New FrmImpostazioniGriglie(True, True, True, True, True, True, Usa30Sec(), 700)
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' The 30-second mode is reported only together with a common interval; for example, common
    ''' interval off with 30 seconds on gives False.
    ''' </summary>
    Private Function Usa30Sec() As Boolean
        If chkUsaStessoIntervallo.Checked Then
            Return chkUsaIntervallo30Sec.Checked
        Else
            'N.B: se gli intervalli sono tutti diversi, allora non si usano i 30 secondi, terrebbe conto degli intervalli dispari
            'A quel punto basterebbe controllare le singole categorie
            Return False
        End If

    End Function

#End Region

    Private Sub ChkSeparaAtleti_CheckedChanged(sender As Object, e As EventArgs) Handles ChkSeparaAtleti.CheckedChanged
        lblNonSeparare.Enabled = ChkSeparaAtleti.Checked
        UDNonSeparare.Enabled = ChkSeparaAtleti.Checked
        chkAggiungiSpaziLiberi.Enabled = ChkSeparaAtleti.Checked
        If Not ChkSeparaAtleti.Checked Then
            chkAggiungiSpaziLiberi.Enabled = False
        End If
    End Sub

    Private Sub chkOrdineAutomaticoCategorie_CheckedChanged(sender As Object, e As EventArgs) Handles chkOrdineAutomaticoCategorie.CheckedChanged
        cmdModificaOridineCat.Enabled = Not chkOrdineAutomaticoCategorie.Checked
    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        ' F1 on the form opens the help file at this form's topic.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1042")
    End Sub

    Private Sub chkUsaGruppi_CheckedChanged(sender As Object, e As EventArgs) Handles chkUsaGruppi.CheckedChanged
        optGruppiAutomatici.Enabled = chkUsaGruppi.Checked
        optGruppiPredefiniti.Enabled = chkUsaGruppi.Checked
        udGruppi.Enabled = chkUsaGruppi.Checked
        lblGruppi.Enabled = chkUsaGruppi.Checked
        chkGruppiMantieniOrdine.Enabled = chkUsaGruppi.Checked
        boxGruppiSocieta.Enabled = chkUsaGruppi.Checked
        ' Society groups and athlete groups exclude each other, and the advanced mode is offered
        ' only without society groups.
        If chkUsaGruppi.Checked Then chkGruppiAtleti.Checked = False
        cmdModAvanzata.Enabled = Not chkUsaGruppi.Checked
    End Sub

    Private Sub chkGruppiAtleti_CheckedChanged(sender As Object, e As EventArgs) Handles chkGruppiAtleti.CheckedChanged
        ' Checking athlete groups clears society groups, while unchecking either box leaves the
        ' other alone, so both may end up off.
        If chkGruppiAtleti.Checked Then
            chkUsaGruppi.Checked = False
        End If
    End Sub
End Class
