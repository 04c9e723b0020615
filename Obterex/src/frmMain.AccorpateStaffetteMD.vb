' Wires the main form's menu and toolbar commands to dialogs, printing, PDF, Excel, JSON and CSV
' exports, entry imports and multi-day stage handling. Many print and export handlers first call
' SincronizzaFile and stop when it returns False, then hand the current Gara to singletons such as
' StampePdf.Instance, SalvaPdf.Instance, SalvaXls.Instance or ExportJson.Instance. Handlers that
' change race data call ModificaFile afterwards. Multi-day handlers switch
' MyEngine.Instance.Progetto.Gara between a single stage and GaraMain, record the opened stage in
' GaraSlave and then call CambiaStato. Long recalculations show FrmWait, pump messages with
' DoEvents, run the engine call and end with ResetWaitForm.
Imports System.IO
Imports Obterex.Engine.Dati
Imports Obterex.Prints
Imports Obterex.Impex
Imports Obterex.Engine
Imports Obterex.Engine.Exports
Imports Obterex.Engine.Exceptions
Imports Obterex.Net
Imports Evnovo.Windows
Imports System.Runtime.InteropServices
Imports System.Security
Imports Obterex.Engine.Compare
Imports Obterex.Engine.Enums
Imports Obterex.Langs

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Header of the stage chosen in ApriSingolaGara. It is assigned only when Progetto.ApriGara
    ''' returns without throwing; the branch that creates a missing stage leaves it unchanged.
    ''' </summary>
    Public GaraSlave As DatiGaraHeader

    ''' <summary>
    ''' Modeless dialog references that CloseAllDialogs closes when they are not Nothing.
    ''' </summary>
    Dim DlgIndirizziIp As frmIndirizziIp
    Dim DlgLiveCenter As LiveCenter.FrmMainLiveCenter

    ''' <summary>
    ''' Prints the relay classification for one category, and only when the selection dialog returns
    ''' OK and a category was actually picked.
    ''' </summary>
    Private Sub mnuStampeStaffetteClassificaCategoria_Click(sender As Object, e As EventArgs) Handles mnuStampeStaffetteClassificaCategoria.Click
        Dim FrmSel As New FrmSelCategorie()
        If FrmSel.ShowDialog() = DialogResult.OK Then
            If Not FrmSel.Categoria Is Nothing Then
                StampePdf.Instance.StampaClassificheStaffette(False, FrmSel.Categoria, False, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by the utilities menu and the multi-day menu, so both open the same base-list dialog.
    ''' </summary>
    Private Sub MnuUtilitaListeBase_Click(sender As Object, e As EventArgs) Handles MnuUtilitaListeBase.Click, MnuMDElencoListeBase.Click
        Dim FrmListe As New FrmListeBase
        FrmListe.ShowDialog()
    End Sub

    Private Sub MnuUtilitaPettoraliND_Click(sender As Object, e As EventArgs) Handles MnuUtilitaPettoraliND.Click
        Dim FrmPettorali As New FrmPettoraliND
        FrmPettorali.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds placeholder entries for free grid slots in every category. It returns False at the
    ''' first category that would push the race past MaxAtleti. Because Gara.Atleti.Count grows as
    ''' placeholders from earlier categories are added, the check is cumulative. Example: MaxAtleti
    ''' 500, 480 entries, category with Vacanti 10 and VacantiFine 15 gives 505 &gt; 500, so the
    ''' method returns False. Placeholders already added for earlier categories stay in Gara.Atleti.
    ''' </summary>
    Public Function CreaVacantiGriglia() As Boolean
        For Each Cat In Gara.Categorie.Values
            ' VacantiFine is counted in the limit check, but the loop below creates entries only
            ' for Vacanti.
            If (Gara.Atleti.Count + Cat.Vacanti + Cat.VacantiFine) > MaxAtleti Then
                MsgBox(LM.T("Impossibile inserire ulteriori spazi liberi nella categoria '{0}', numero massimo raggiunto per questa versione.", Cat.Nome), MsgBoxStyle.Exclamation, LM.T("Griglie"))
                Return False
            End If

            ' Runs zero times when Vacanti is 0, so such a category adds nothing but is still
            ' checked against the limit.
            For i As Integer = 1 To Cat.Vacanti
                Dim Atleta As New DatiAtleta
                Atleta.Cognome = "{Libero}"
                Atleta.Vacante = True
                Atleta.Categoria = Cat.Nome
                Atleta.Societa = "Senza Società"
                ' Stored under the new entry's own MyId key; placeholders are marked Vacante so
                ' they can be told apart from real competitors.
                Gara.Atleti(Atleta.MyId) = Atleta
            Next
        Next
        Return True
    End Function


    ''' <summary>
    ''' Same printing routine as the categories menu below; True selects the courses layout, False
    ''' the categories layout.
    ''' </summary>
    Private Sub MnuStampePercorsi_Click(sender As Object, e As EventArgs) Handles MnuStampePercorsi.Click
        If Not SincronizzaFile() Then Exit Sub
        StampaPercorsi(True)
    End Sub

    Private Sub MnuStampaCategorie_Click(sender As Object, e As EventArgs) Handles MnuStampeCategorie.Click
        If Not SincronizzaFile() Then Exit Sub
        StampaPercorsi(False)
    End Sub

    ''' <summary>
    ''' Shared by the utilities menu and the multi-day recalculation menu item.
    ''' </summary>
    Private Sub MnuUtilitaRicalcola_Click(sender As Object, e As EventArgs) Handles MnuUtilitaRicalcola.Click, mnuMDRicalcolaQuote.Click
        Dim FrmRicalcola As New frmRicalcolaQuote
        FrmRicalcola.ShowDialog()
    End Sub

    Private Sub MnuPreGaraAssegnaPercorsi_Click(sender As Object, e As EventArgs) Handles MnuPreGaraAssegnaPercorsi.Click
        Dim frmAsseg As New FrmAssegnaPercorsi
        frmAsseg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reuses the menu handler for the same action, passing Nothing for both sender and e.
    ''' </summary>
    Private Sub tbControlloSportident_Click(sender As System.Object, e As System.EventArgs) Handles tbControlloSportident.Click
        MnuGaraSportident_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' The wait form is shown and DoEvents lets it paint before the blocking quick check. If
    ''' ControlloRapido returns False, the full control dialog opens. Otherwise a "no errors"
    ''' message is shown. The wait form is closed in both branches before any modal window appears.
    ''' </summary>
    Private Sub ControlloRapido()
        FrmWait.Show()
        Application.DoEvents()
        Dim frmCtrlSI As New FrmControlloSI
        If Not frmCtrlSI.ControlloRapido Then
            FrmWait.Close()
            frmCtrlSI.ShowDialog()
        Else
            FrmWait.Close()
            MessageBox.Show(LM.T("Controllo rapido effettuato. Nessun errore."), LM.T("Controllo Sportident"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub tbControlloRapido_Click(sender As System.Object, e As System.EventArgs) Handles tbControlloRapido.Click
        ControlloRapido()
    End Sub

    Private Sub MnuStampaAtletiMancanti_Click(sender As Object, e As EventArgs) Handles MnuStampaAtletiMancanti.Click
        StampaAtletiMancanti(True)
    End Sub

    Private Sub mnuStampaAtletiMancantiPerSocieta_Click(sender As Object, e As EventArgs) Handles mnuStampaAtletiMancantiPerSocieta.Click
        StampaAtletiMancanti(False)
    End Sub

    ''' <summary>
    ''' Collects entries whose Situazione is PAR or GAR, the states the empty-list message treats as
    ''' not yet arrived. It sorts them by start time or by club and prints them. If none match, an
    ''' information message is shown instead of an empty print.
    ''' </summary>
    Private Sub StampaAtletiMancanti(ordinaPerPartenza As Boolean)
        Dim ArrAtleti As New List(Of DatiAtleta)
        For Each Atleta In Gara.Atleti.Values
            ' Or evaluates both comparisons; either state qualifies the entry.
            If Atleta.Situazione = TypeSituazione.PAR Or Atleta.Situazione = TypeSituazione.GAR Then
                ArrAtleti.Add(Atleta)
            End If
        Next
        ' True (the plain menu item) orders by grid start time through OrdinaTempiGriglia; False
        ' (the per-club item) uses OrdinaPerSocieta.
        If ordinaPerPartenza Then
            ArrAtleti.Sort(New OrdinaTempiGriglia)
        Else
            ArrAtleti.Sort(New OrdinaPerSocieta)
        End If
        If ArrAtleti.Count > 0 Then
            StampaElenco(ArrAtleti, True, "LISTA ATLETI")
        Else
            MessageBox.Show(LM.T("Tutti gli atleti risultano arrivati."), LM.T("Stampa Mancanti"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub MnuPreGaraStaffette_Click(sender As Object, e As EventArgs) Handles MnuPreGaraStaffette.Click
        Dim DlgStaff As New FrmStaffette()
        DlgStaff.ShowDialog()
    End Sub

    Private Sub MnuStampaStatistichePercorsiCategorie_Click(sender As Object, e As EventArgs) Handles MnuStampaStatistichePercorsiCategorie.Click
        If Not SincronizzaFile() Then Exit Sub
        StampaStatistichePercorsi()
    End Sub

    ''' <summary>
    ''' After the recovery dialog closes, the backup is opened only if FileDaAprire names an
    ''' existing file. File.Exists returns False for Nothing or an empty path, so cancelling opens
    ''' nothing.
    ''' </summary>
    Private Sub RecuperoBackupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuUtilitaRecuperoBackup.Click
        Dim FrmRecupero As New FrmRecuperoBackup
        FrmRecupero.ShowDialog()
        If File.Exists(FrmRecupero.FileDaAprire) Then
            ApriFileBackup(FrmRecupero.FileDaAprire)
        End If
    End Sub

    Private Sub mnuUtilitaCopieFileGara_Click(sender As Object, e As EventArgs) Handles mnuUtilitaCopieFileGara.Click
        Dim FrmCopiaFile As New FrmCopiaFile
        FrmCopiaFile.ShowDialog()
    End Sub

    ''' <summary>
    ''' Writes the classifications as JSON to the chosen file. Nothing happens if the save dialog is
    ''' cancelled.
    ''' </summary>
    Private Sub mnuEsportaJsonClassifiche_Click(sender As Object, e As EventArgs) Handles mnuEsportaJsonClassifiche.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim Dlg As New SaveFileDialog
        Dlg.Filter = LM.T("Classifiche JSON (*.json)|*.json")
        If Dlg.ShowDialog = DialogResult.OK Then
            ExportJson.Instance.Classifiche(Dlg.FileName, False, Gara)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the JSON classification export, but writes the start grids through
    ''' ExportJson.Instance.Griglies's counterpart Griglie.
    ''' </summary>
    Private Sub mnuEsportaJsonGriglia_Click(sender As Object, e As EventArgs) Handles mnuEsportaJsonGriglia.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim Dlg As New SaveFileDialog
        Dlg.Filter = LM.T("Classifiche JSON (*.json)|*.json")
        If Dlg.ShowDialog = DialogResult.OK Then
            ExportJson.Instance.Griglie(Dlg.FileName, False, Gara)
        End If
    End Sub

    ''' <summary>
    ''' Builds the mobile HTML pages in the chosen folder. Any exception is shown and the handler
    ''' stops before trying to open the result. On success, index.html in that folder is opened only
    ''' when ApriFileDopoCreazione is set.
    ''' </summary>
    Private Sub mnuEsportaMobile_Click(sender As Object, e As EventArgs) Handles mnuEsportaMobile.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim Dlg As New FolderBrowserDialog
        If Dlg.ShowDialog = DialogResult.OK Then
            Try
                ExportJson.Instance.HtmlMobile(Dlg.SelectedPath, Gara)
            Catch ex As Exception
                MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
                Exit Sub
            End Try
            If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then
                OpenLink(Path.Combine(Dlg.SelectedPath, "index.html"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opened modeless with Show and given this form, so it can call back into it while the main
    ''' window stays usable.
    ''' </summary>
    Private Sub mnuUtilitaOperazioniAuto_Click(sender As Object, e As EventArgs) Handles mnuUtilitaOperazioniAuto.Click
        Dim Frm As New frmOperazioniAuto(Me)
        Frm.Show()
    End Sub

    Private Sub mnuImpostaIscrizioniConfigura_Click(sender As Object, e As EventArgs) Handles mnuImpostaIscrizioniConfigura.Click
        Dim Frm As New FrmIscrizioniConfig
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds imported entries one by one until MaxAtleti is reached. A Nothing or empty result only
    ''' shows a message. Example: MaxAtleti 100, 98 entries and 5 imported adds 2 and then exits. In
    ''' that case the count message, the status update and ModificaFile are all skipped, although
    ''' the 2 entries remain in Gara.
    ''' </summary>
    Private Sub mnuImportaIscrizioni_Click(sender As Object, e As EventArgs) Handles mnuImportaIscrizioni.Click
        Dim ArrAtleti = ImportIscrizioni.Instance.ImportaAtleti(True)
        If ArrAtleti Is Nothing OrElse ArrAtleti.Count <= 0 Then
            MessageBox.Show(LM.T("Nessun atleta importato."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            For Each Atleta In ArrAtleti
                If Gara.Atleti.Count >= MaxAtleti Then
                    MsgBox(LM.T("Impossibile inserire ulteriori concorrenti."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
                    Exit Sub
                End If
                Gara.AddAtleta(Atleta)
            Next
            ' Reports ArrAtleti.Count, the size of the imported list, which equals the number
            ' added only when the limit was never hit.
            MessageBox.Show(LM.T("Importati {0} atleta/i.", ArrAtleti.Count), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Enum values are compared as integers, so the race status is only ever raised to
            ' AtletiInseriti, never lowered, and only when entries exist.
            If CInt(Gara.StatoGara) < TypeStatoGara.AtletiInseriti AndAlso Gara.Atleti.Count > 0 Then
                Gara.StatoGara = TypeStatoGara.AtletiInseriti
            End If
            ModificaFile()
        End If

    End Sub

    ''' <summary>
    ''' Opens a mail-composition link through OpenLink; shared with the multi-day help menu.
    ''' </summary>
    Private Sub FeedbackESegnalazioneErroriToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FeedbackESegnalazioneErroriToolStripMenuItem.Click, MnuMDHelpFeedback.Click
        Dim Link As String = "mailto:info@support.example?subject=Segnalazione"
        OpenLink(Link)
    End Sub

    Private Sub MnuStampeClassificheGSSNaz_Click(sender As Object, e As EventArgs) Handles MnuStampeClassificheGSSNaz.Click
        If Not SincronizzaFile() Then Exit Sub
        StampePdf.Instance.StampaClassificheGSSNazionale()
    End Sub

    Private Sub MnuStampeClassificheGSSReg_Click(sender As Object, e As EventArgs) Handles MnuStampeClassificheGSSReg.Click
        If Not SincronizzaFile() Then Exit Sub
        StampePdf.Instance.StampaClassificheGSSRegionale()
    End Sub

    ''' <summary>
    ''' OnModifiche is attached before ShowDialog, so reads reported while the backup dialog is open
    ''' immediately show the quick-edit form for those cards. ModificaFile runs after the dialog
    ''' closes whatever its result.
    ''' </summary>
    Private Sub LetturaBackupStazioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuUtilitaSIBackup.Click
        Dim frm As New Reader.Forms.FrmBackup()
        AddHandler frm.OnModifiche, AddressOf ShowModifiche
        frm.ShowDialog()
        ModificaFile()
    End Sub

    ''' <summary>
    ''' Receives the card numbers read from the station backup and hands them to FrmModifiche
    ''' through CardLette before showing it modally.
    ''' </summary>
    Private Sub ShowModifiche(cardLette As List(Of Integer))
        Dim Frm As New FrmModifiche
        Frm.CardLette = cardLette
        Frm.ShowDialog()
    End Sub

    Private Sub mnuPreGaraModificheRapide_Click(sender As Object, e As EventArgs) Handles mnuPreGaraModificheRapide.Click
        Dim FrmMod As New FrmModifiche()
        FrmMod.ShowDialog()
    End Sub

    ''' <summary>
    ''' After importing from another race, the status is raised to AtletiInseriti when it is lower
    ''' and entries exist. The race is then marked modified even if nothing was imported.
    ''' </summary>
    Private Sub MnuImportaDaAltraGara_Click(sender As Object, e As EventArgs) Handles MnuImportaDaAltraGara.Click
        Dim FrmIsc As New FrmIscrizioniDaGara
        FrmIsc.ShowDialog()
        If CInt(Gara.StatoGara) < TypeStatoGara.AtletiInseriti And Gara.Atleti.Count > 0 Then
            Gara.StatoGara = TypeStatoGara.AtletiInseriti
        End If
        ModificaFile()
    End Sub

    ''' <summary>
    ''' AbilitaMenuAccorpate runs after the dialog so menu items for merged categories reflect any
    ''' additions or removals before the file is marked modified.
    ''' </summary>
    Private Sub MnuCategorieAccorpate_Click(sender As Object, e As EventArgs) Handles MnuCategorieAccorpate.Click
        Dim FrmGest As New frmCategorieAccorpate()
        FrmGest.ShowDialog()
        AbilitaMenuAccorpate()
        ModificaFile()
    End Sub

    Private Sub mnuCambiaTempoPunto_Click(sender As Object, e As EventArgs)
        Dim FrmCambia As New FrmCambiaTempoPunto
        FrmCambia.ShowDialog()
        ModificaFile()
    End Sub

    ''' <summary>
    ''' Returns True at the first merged category whose StampaGriglia (griglia True) or
    ''' StampaClassifica (griglia False) flag is set. If none is set, including when Gara.Accorpate
    ''' is empty, it shows a warning and returns False, so callers only need to test the result.
    ''' </summary>
    Private Function CategorieAccorpateStampabili(griglia As Boolean) As Boolean
        For Each cat As DatiCategoriaAccorpata In Gara.Accorpate
            If griglia Then
                If cat.StampaGriglia Then Return True
            Else
                If cat.StampaClassifica Then Return True
            End If
        Next
        MessageBox.Show(LM.T("Nessuna categoria accorpata da stampare."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return False
    End Function

    ''' <summary>
    ''' Prints all merged-category grids, honouring the one-category-per-page option; the final True
    ''' includes free slots.
    ''' </summary>
    Private Sub MnuStampaCategorieAccorpate_Click(sender As Object, e As EventArgs) Handles MnuStampaCategorieAccorpate.Click
        If Not SincronizzaFile() Then Exit Sub
        If CategorieAccorpateStampabili(True) Then
            StampePdf.Instance.StampaGrigliaAccorpate(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
        End If
    End Sub

    ''' <summary>
    ''' Identical to the previous handler except for the final False, the variant printed without
    ''' free slots.
    ''' </summary>
    Private Sub MnuStampaAccorpateSenzaSpaziLiberi_Click(sender As Object, e As EventArgs) Handles MnuStampaAccorpateSenzaSpaziLiberi.Click
        If Not SincronizzaFile() Then Exit Sub
        If CategorieAccorpateStampabili(True) Then
            StampePdf.Instance.StampaGrigliaAccorpate(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
        End If
    End Sub

    ''' <summary>
    ''' Prints a single merged category chosen in FrmSelAccorpate. The printable-flag check is not
    ''' applied here.
    ''' </summary>
    Private Sub MnuStampaCategoriaAccorpata_Click(sender As Object, e As EventArgs) Handles MnuStampaCategoriaAccorpata.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim FrmSel As New FrmSelAccorpate()
        If FrmSel.ShowDialog() = DialogResult.OK Then
            StampePdf.Instance.StampaGrigliaAccorpate(False, FrmSel.Categoria, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
        End If
    End Sub

    ''' <summary>
    ''' Both merged-grid PDF exports use the default name Griglie.pdf and differ only in the
    ''' TipoEsportaPdf value.
    ''' </summary>
    Private Sub MnuPDFGriglieAccorpate_Click(sender As Object, e As EventArgs) Handles MnuPDFGriglieAccorpate.Click
        If Not SincronizzaFile() Then Exit Sub
        SalvaPdf.Instance.Esporta(TipoEsportaPdf.GriglieAccorpate, "Griglie.pdf")
    End Sub

    Private Sub MnuPDFGriglieAccorpateSenza_Click(sender As Object, e As EventArgs) Handles MnuPDFGriglieAccorpateSenza.Click
        If Not SincronizzaFile() Then Exit Sub
        SalvaPdf.Instance.Esporta(TipoEsportaPdf.GriglieAccorpateSenza, "Griglie.pdf")
    End Sub

    ''' <summary>
    ''' All merged-category classifications are printed only if at least one has StampaClassifica
    ''' set.
    ''' </summary>
    Private Sub MnuStampaClassificheTutteAccorpate_Click(sender As Object, e As EventArgs) Handles MnuStampaClassificheTutteAccorpate.Click
        If Not SincronizzaFile() Then Exit Sub
        If CategorieAccorpateStampabili(False) Then
            StampePdf.Instance.StampaClassificheAccorpate(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
        End If
    End Sub

    Private Sub MnuStampaClassificheAccorpata_Click(sender As Object, e As EventArgs) Handles MnuStampaClassificheAccorpata.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim FrmSel As New FrmSelAccorpate()
        If FrmSel.ShowDialog() = DialogResult.OK Then
            StampePdf.Instance.StampaClassificheAccorpate(False, FrmSel.Categoria, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
        End If
    End Sub

    Private Sub MnuPDFClassificaAccorpate_Click(sender As Object, e As EventArgs) Handles MnuPDFClassificaAccorpate.Click
        If Not SincronizzaFile() Then Exit Sub
        SalvaPdf.Instance.Esporta(TipoEsportaPdf.ClassificaAccorpate, LM.T("Classifica.pdf"))
    End Sub

    Private Sub MnuEsportaPdfGrigliaStaffette_Click(sender As Object, e As EventArgs) Handles MnuEsportaPdfGrigliaStaffette.Click
        If Not SincronizzaFile() Then Exit Sub
        SalvaPdf.Instance.Esporta(TipoEsportaPdf.GriglieStaffette, LM.T("Griglia.pdf"))
    End Sub

    Private Sub MnuEsportaPdfClassificaStaffette_Click(sender As Object, e As EventArgs) Handles MnuEsportaPdfClassificaStaffette.Click
        If Not SincronizzaFile() Then Exit Sub
        SalvaPdf.Instance.Esporta(TipoEsportaPdf.ClassificaStaffette, LM.T("Classifica.pdf"))
    End Sub

    ''' <summary>
    ''' Prints all categories with the final argument True, the variant for modified classifications
    ''' only.
    ''' </summary>
    Private Sub MnuStampeClassificheSoloModificate_Click(sender As Object, e As EventArgs) Handles MnuStampeClassificheSoloModificate.Click
        If Not SincronizzaFile() Then Exit Sub
        StampePdf.Instance.StampaClassifica(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
    End Sub

    ''' <summary>
    ''' Individual IOF entry import in standard form; the FISO handler below passes
    ''' IofExtension.FISO to the same form.
    ''' </summary>
    Private Sub MnuImportaIOF30Iscrizioni_Click(sender As Object, e As EventArgs) Handles MnuImportaIOF30Iscrizioni.Click
        Dim Frm As New FrmIscrizioniIOF(Impex.IofExtension.Standard)
        Frm.ShowDialog()
    End Sub

    Private Sub MnuImportaFISOIscrizioni_Click(sender As Object, e As EventArgs) Handles MnuImportaFisoIscrizioni.Click
        Dim Frm As New FrmIscrizioniIOF(Impex.IofExtension.FISO)
        Frm.ShowDialog()
    End Sub

    Private Sub MnuImportaFisoIscrizioniInternet_Click(sender As Object, e As EventArgs) Handles MnuImportaFisoIscrizioniInternet.Click
        Dim frm As New frmImportaFiso
        frm.ShowDialog()
    End Sub

    Private Sub MnuImportaFisoIscrizioniStaffette_Click(sender As Object, e As EventArgs) Handles MnuImportaFisoIscrizioniStaffette.Click
        ' The Nothing, True constructor arguments open the same IOF form in relay mode.
        Dim Frm As New FrmIscrizioniIOF(Nothing, True, IofExtension.FISO)
        Frm.ShowDialog()
    End Sub

    Private Sub MnuImportaIOF30Staffette_Click(sender As Object, e As EventArgs) Handles MnuImportaIOF30Staffette.Click
        Dim Frm As New FrmIscrizioniIOF(Nothing, True, IofExtension.Standard)
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Update menu behaviour depends on TipoAggiornamento. Error and None hide the item, Major
    ''' opens the update page, and Minor starts the updater, adding the " -beta" argument when
    ''' ScaricaVersioniBeta is set.
    ''' </summary>
    Private Sub MnuNuovaVesione_Click(sender As Object, e As EventArgs) Handles MnuNuovaVersione.Click
        Select Case TipoAggiornamento
            Case TypeUpdate.Error, TypeUpdate.None
                MnuNuovaVersione.Visible = False
            Case TypeUpdate.Major
                OpenLink("http://www.updates.example")
            Case TypeUpdate.Minor
                StartAggiornamento(IIf(MyEngine.Instance.Opzioni.ScaricaVersioniBeta, " -beta", ""))
        End Select
    End Sub

    ''' <summary>
    ''' Prints relay teams for every club, passing Nothing as the club. Unlike most print handlers,
    ''' it does not call SincronizzaFile first.
    ''' </summary>
    Private Sub MnuStampaStaffetteSocieta_Click(sender As Object, e As EventArgs) Handles MnuStampeStaffetteSocieta.Click
        StampePdf.Instance.StampaStaffetteSocieta(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
    End Sub

    ''' <summary>
    ''' Same relay-by-club print restricted to the club picked in FrmSocietaEx; nothing prints if
    ''' the dialog is not confirmed.
    ''' </summary>
    Private Sub MnuStampaStaffetteSocietaSelezione_Click(sender As Object, e As EventArgs) Handles MnuStampeStaffetteSocietaSelezione.Click
        Dim FrmSel As New FrmSocietaEx()
        If FrmSel.ShowDialog() = DialogResult.OK Then
            StampePdf.Instance.StampaStaffetteSocieta(False, FrmSel.Societa, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
        End If
    End Sub

    Private Sub MnuEsportaPdfStaffetteSocieta_Click(sender As Object, e As EventArgs) Handles MnuEsportaPdfStaffetteSocieta.Click
        If Not SincronizzaFile() Then Exit Sub
        SalvaPdf.Instance.Esporta(TipoEsportaPdf.StaffetteSocieta, LM.T("Staffette.pdf"))
    End Sub

    Private Sub MnuMDInformazioniEvento_Click(sender As Object, e As EventArgs) Handles MnuMDInformazioniEvento.Click
        Dim FrmInfo As New FrmModificaEvento
        FrmInfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' After the grid builder returns OK, any collected errors are shown in FrmLog. Otherwise a
    ''' confirmation is shown. Nothing is reported when the builder is cancelled.
    ''' </summary>
    Private Sub MnuPreGaraGrigliaGSS_Click(sender As Object, e As EventArgs) Handles MnuPreGaraGrigliaGSS.Click
        Dim frmGriglieGSS As New FrmGriglieGSS
        If frmGriglieGSS.ShowDialog() = DialogResult.OK Then
            If frmGriglieGSS.Errori.Count > 0 Then
                Dim frmErrori As New FrmLog(frmGriglieGSS.Errori)
                frmErrori.ShowDialog()
            Else
                MessageBox.Show(LM.T("Griglie Create"), LM.T("Griglie CS"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub mnuEsportaFisoDelegato_Click(sender As Object, e As EventArgs) Handles mnuEsportaFisoDelegato.Click
        ExportFiso.Instance.EsportaDelegato()
    End Sub

    ''' <summary>
    ''' Exports split times in CSV form for SplitsBrowser to the chosen file.
    ''' </summary>
    Private Sub mnuEsportaSplitsBrowserCSV_Click(sender As Object, e As EventArgs) Handles mnuEsportaSplitsBrowserCSV.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim Dlg As New SaveFileDialog
        Dlg.Filter = LM.T("SplitsBrowser (*.csv)|*.csv")
        If Dlg.ShowDialog = DialogResult.OK Then
            ExportSB.Instance.ExportCSV(Dlg.FileName, Gara, True)
        End If
    End Sub

    ''' <summary>
    ''' Shared by the multi-day menu item and the toolbar button.
    ''' </summary>
    Private Sub mnuMDGareCreazione_Click(sender As Object, e As EventArgs) Handles mnuMDGareCreazione.Click, tbMDGare.Click
        Dim Frm As New frmGare
        Frm.ShowDialog()
    End Sub

    Private Sub MnuMDGareApri_Click(sender As Object, e As EventArgs) Handles MnuMDGareApri.Click, tbMDApriGara.Click
        ApriSingolaGara()
    End Sub
    
    ''' <summary>
    ''' Opens the stage picked in frmSelectGara and returns False only when the user cancels or
    ''' declines or cannot create a missing stage. An optional prompt first recalculates the overall
    ''' multi-day scores. If the stage file is missing, a slave instance only warns; otherwise the
    ''' user may create it from GaraMain. Any other exception is shown and execution still reaches
    ''' the web-server update, CambiaStato and Return True.
    ''' </summary>
    Private Function ApriSingolaGara() As Boolean
        Dim Frm As New Ui.frmSelectGara
        If Frm.ShowDialog() = DialogResult.Cancel Then Return False

        Dim Progetto = MyEngine.Instance.Progetto
        If MyEngine.Instance.Opzioni.AvvisoRicalcoloMultidays Then
            Dim FrmCheck As New FrmCheckYesNoMsgBox("Ricalcolare classifica generale (per interfaccia speaker)?")
            If FrmCheck.ShowDialog = DialogResult.Yes Then
                FrmWait.Show()
                Application.DoEvents()
                MyEngine.Instance.Progetto.CalcolaPunteggiMD()
                ResetWaitForm()
            End If
            ' The "do not show again" choice is saved whether the user answered Yes or No.
            If FrmCheck.NonMostrare Then
                MyEngine.Instance.Opzioni.AvvisoRicalcoloMultidays = False
            End If
        End If
        Try
            Progetto.ApriGara(Frm.Gara)
            GaraSlave = Frm.Gara
        Catch ex As GaraNPException
            ' A slave instance never creates stages; it returns False and leaves the current Gara
            ' in place.
            If Slave Then
                MessageBox.Show(LM.T("La gara selezionata non è ancora stata creata."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            Else
                If MessageBox.Show(LM.T("Gara non presente, creare una nuova?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Return False
                End If
                ' The new stage becomes Progetto.Gara and receives a copy of the main event data
                ' before its status is derived.
                Dim Gr = Progetto.CreaNuovaGara(Frm.Gara)
                Progetto.Gara = Gr
                Progetto.CopiaDatiGara(Gr, Progetto.GaraMain)
                ' The checks run in rising order, so the last one that matches wins. Example: 3
                ' categories and 0 entries gives CategorieInserite, while 3 categories and 40
                ' entries gives AtletiInseriti.
                Gr.StatoGara = TypeStatoGara.FileNuovo
                If Gr.Categorie.Count > 0 Then
                    Gr.StatoGara = TypeStatoGara.CategorieInserite
                End If
                If Gr.Atleti.Count > 0 Then
                    Gr.StatoGara = TypeStatoGara.AtletiInseriti
                End If
            End If
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore apertura gara."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
        ' Runs after the try block, so the embedded web server is refreshed with whatever Gara is
        ' current, even after a failed open.
        If MyEngine.Instance.Opzioni.EnableWebServer Then
            ORHttpServer.UpdateGara(Gara)
        End If
        CambiaStato()
        Return True
    End Function

    Private Sub mnuMDEventoConcorrenti_Click(sender As Object, e As EventArgs) Handles mnuMDEventoConcorrenti.Click
        Dim frm As New frmAtleti(False)
        frm.ShowDialog()
    End Sub

    Private Sub mnuMDEventoCategorie_Click(sender As Object, e As EventArgs) Handles mnuMDEventoCategorie.Click
        Dim Frm As New frmPercorsiCategorie
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' SalvaFile runs while the opened stage is still Progetto.Gara; only then is Gara pointed back
    ''' at GaraMain. Open live dialogs are closed and CambiaStato refreshes the interface.
    ''' </summary>
    Private Sub MnuFileChiudi_Click(sender As Object, e As EventArgs) Handles MnuFileChiudi.Click
        SalvaFile()
        With MyEngine.Instance.Progetto
            .Gara = .GaraMain
        End With
        CloseAllDialogs()
        CambiaStato()
    End Sub

    ''' <summary>
    ''' Each dialog is closed only when its reference is set; the references themselves are not
    ''' cleared to Nothing here.
    ''' </summary>
    Private Sub CloseAllDialogs()
        If DlgLive IsNot Nothing Then DlgLive.Close()
        If DlgMancanti IsNot Nothing Then DlgMancanti.Close()
        If DlgIndirizziIp IsNot Nothing Then DlgIndirizziIp.Close()
        If DlgPuntiRadio IsNot Nothing Then DlgPuntiRadio.Close()
        If DlgLiveCenter IsNot Nothing Then DlgLiveCenter.Close()
    End Sub

    ''' <summary>
    ''' Asks before recalculating multi-day points; on No the current positions are used as they
    ''' are.
    ''' </summary>
    Private Sub ControllaCalcoloPosizioni()
        If MessageBox.Show(LM.T("Ricalcolare le posizioni?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            FrmWait.Show()
            Application.DoEvents()
            MyEngine.Instance.Progetto.CalcolaPunteggiMD()
            ResetWaitForm()
        End If
    End Sub

    ''' <summary>
    ''' Same confirmation flow as ControllaCalcoloPosizioni, but runs the trail scoring
    ''' CalcolaPunteggiTrailMD.
    ''' </summary>
    Private Sub ControllaCalcoloPosizioniTrail()
        If MessageBox.Show(LM.T("Ricalcolare le posizioni?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            FrmWait.Show()
            Application.DoEvents()
            MyEngine.Instance.Progetto.CalcolaPunteggiTrailMD()
            ResetWaitForm()
        End If
    End Sub

    ''' <summary>
    ''' Loads multi-day start times with the wait form shown. ResetWaitForm is called afterwards, as
    ''' in the other engine calls here.
    ''' </summary>
    Public Sub CopiaTempiPartenza()
        FrmWait.Show()
        Application.DoEvents()
        MyEngine.Instance.Progetto.CaricaTempiPartenzaMD()
        ResetWaitForm()

    End Sub

    Private Sub MnuEsportaMDExcelClassificaTempo_Click(sender As Object, e As EventArgs) Handles MnuEsportaMDExcelClassificaTempo.Click
        If Not SincronizzaFile() Then Exit Sub
        ' A time-based classification cannot use discarded stages, so with GareScarto above 0 only
        ' a warning is shown. Example: GareScarto 1 blocks the export until it is set back to 0
        ' and classifications are recalculated.
        If MyEngine.Instance.Progetto.GaraMain.GareScarto > 0 Then
            MessageBox.Show(LM.T("Per la classifica a tempo non è possibile utilizzare le gare di scarto.") & vbNewLine & _
                            LM.T("Modificare le gare di scarto a 0 e ricalcolare le classifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' The recalculation prompt comes before the export so the Excel file can reflect fresh
            ' positions.
            ControllaCalcoloPosizioni()
            SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaTempoMD, LM.T("ClassificaTempo"))
        End If
    End Sub

    Private Sub MnuEsportaMDExcelClassificaPunti_Click(sender As Object, e As EventArgs) Handles MnuEsportaMDExcelClassificaPunti.Click
        If Not SincronizzaFile() Then Exit Sub
        ControllaCalcoloPosizioni()
        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaPuntiMD, LM.T("ClassificaPunti"))
    End Sub

    Private Sub mnuMDClassificaSocietaExcel_Click(sender As Object, e As EventArgs) Handles mnuMDClassificaSocietaExcel.Click
        If Not SincronizzaFile() Then Exit Sub
        ControllaCalcoloPosizioni()
        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaSocietaMD, LM.T("ClassificaSocieta"))
    End Sub

    Private Sub MnuStampeGrigliaPerPartenza_Click(sender As Object, e As EventArgs) Handles MnuStampeGrigliaPerPartenza.Click
        If Not SincronizzaFile() Then Exit Sub
        StampaGrigliaPerPartenza()
    End Sub

    ''' <summary>
    ''' Copies the main menu item's Checked state into the option, then mirrors the option onto the
    ''' multi-day menu item so both menus agree.
    ''' </summary>
    Private Sub MnuStampeOpzioniUnaCategoriaPerFoglio_Click(sender As Object, e As EventArgs) Handles MnuStampeOpzioniUnaCategoriaPerFoglio.Click
        MyEngine.Instance.Opzioni.UnaCategoriaPerPagina = MnuStampeOpzioniUnaCategoriaPerFoglio.Checked
        MnuMDStampeOpzioniUnaCategoriaPerFoglio.Checked = MyEngine.Instance.Opzioni.UnaCategoriaPerPagina
    End Sub

    Private Sub MnuStampeOpzioniStampaUnicode_Click(sender As Object, e As EventArgs) Handles MnuStampeOpzioniStampaUnicode.Click
        MyEngine.Instance.Opzioni.StampaUnicode = MnuStampeOpzioniStampaUnicode.Checked
    End Sub

    ''' <summary>
    ''' The update flag is set before the prompt, so it stays True even when the user declines the
    ''' recalculation.
    ''' </summary>
    Private Sub MnuEsportaMDRicalcolaClassifiche_Click(sender As Object, e As EventArgs) Handles MnuEsportaMDRicalcolaClassifiche.Click
        MyEngine.Instance.Progetto.AggiornaClassificheMD = True
        ControllaCalcoloPosizioni()
    End Sub

End Class
