' Menu and timer handlers for the main window, spread over printing, import, export and utility
' commands. Most handlers follow one pattern: an optional gate (VerificaV4, SincronizzaFile,
' CheckSave or a check on the current Gara), then a modal dialog or file chooser, then a call into
' a singleton service such as StampePdf, ImportExcel, ExpPDF or ExportJson, and often a final
' ModificaFile call. Two non-modal MDI child windows are kept to one instance each through the
' DlgMPPunching and DlgLive fields, which their FormClosed handlers reset to Nothing. Ranking
' prints recompute positions right before printing, and two timers run background work: TimerSave
' saves only when the project reports changes, and TimerCertificati runs a single daily check.
Imports SourceGrid
Imports System.Collections.Generic
Imports Evnovo.Nations
Imports Microsoft.VisualBasic.PowerPacks

Imports Evnovo.Windows
Imports System.IO
Imports Obterex.Engine.Managers
Imports Obterex.Exports
Imports Evnovo.EventArgs
Imports Obterex.Engine
Imports Gma.QrCodeNet
Imports Obterex.Engine.Dati.Serialization
Imports Obterex.Prints
Imports Obterex.Engine.Enums

Partial Class frmMain

    Inherits System.Windows.Forms.Form
#Region "Variabili"

    ''' <summary>
    ''' Holds the open frmExportBranevan child window, or Nothing when none is open; the opening
    ''' handler tests it to allow a single instance, and DlgMPPunchingClosed clears it so the window
    ''' can be opened again.
    ''' </summary>
    Dim DlgMPPunching As frmExportBranevan

    ''' <summary>
    ''' Same single-instance holder for the frmObterexLive child window, cleared by FrmLiveClosed.
    ''' </summary>
    Dim DlgLive As frmObterexLive

#End Region

#Region "Stampe"
    Private Sub mnuStampeMultidaysTempo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeMultidaysTempo.Click
        ' Time-based ranking cannot use discarded races: with GareScarto = 1 the user gets the
        ' warning and nothing is recalculated or printed; only GareScarto = 0 reaches the print.
        If MyEngine.Instance.Progetto.GaraMain.GareScarto > 0 Then
            MessageBox.Show(LM.T("Per la classifica a tempo non è possibile utilizzare le gare di scarto.") & vbCrLf &
                            LM.T("Modificare le gare di scarto a 0 e ricalcolare le classifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Positions are recalculated right before every print, so the PDF reflects the current
        ' data even if no explicit recalculation was run.
        Gara.CalcolaPosizioniMD()
        ' The three ranking handlers differ only in the arguments passed: this one passes False
        ' first, the points variant passes True, and the circuit variant additionally passes True
        ' as the last argument.
        StampePdf.Instance.StampaClassificaMD(False, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
    End Sub


    Private Sub mnuStampeMultidaysPunti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeMultidaysPunti.Click
        Gara.CalcolaPosizioniMD()
        StampePdf.Instance.StampaClassificaMD(True, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
    End Sub

    Private Sub mnuStampeMultidaysCircuito_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeMultidaysCircuito.Click
        Gara.CalcolaPosizioniMD()
        StampePdf.Instance.StampaClassificaMD(True, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
    End Sub
#End Region

    Private Sub TimerSave_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerSave.Tick
        ' Saves only when the engine reports unsaved changes, so an idle project causes no file
        ' writes on each tick.
        If MyEngine.Instance.ProgettoModificato Then
            SalvaFile()
        End If
    End Sub

    Private Sub mnuEsportaLoggatorGPSCsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsportaLoggatorGPSCsv.Click
        ' VerificaV4(True) acts as a gate; when it returns False the handler exits before the
        ' dialog is created.
        If Not VerificaV4(True) Then Exit Sub
        Dim d As New FrmEsportaGPS
        d.ShowDialog()
    End Sub

    Private Sub mnuEsportaLoggatorElencoGPS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsportaLoggatorElencoGPS.Click
        If Not VerificaV4(True) Then Exit Sub
        StampePdf.Instance.StampaElencoGPS()
    End Sub

    Private Sub mnuMDStampeGriglieSenza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMDStampeGriglieSenza.Click
        If Not SincronizzaFile() Then Exit Sub       'Salvo il file
        ' Runs after the sync succeeded and before StampaGriglieMD, so the print sees the start
        ' times as copied here.
        CopiaTempiPartenza()
        StampePdf.Instance.StampaGriglieMD(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
    End Sub


    Private Sub mnuImportaIscrizioniCSI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportaIscrizioniCSI.Click
        Dim dlg As New FrmIscrizioniCSI
        dlg.ShowDialog()
        ' ModificaFile is called whatever the dialog returned, including when the user cancels.
        ModificaFile()
    End Sub

    Private Sub mnuImportaExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportaExcel.Click
        If Not VerificaV4(True) Then Exit Sub
        Dim dlg As New FrmImportaExcel
        dlg.ShowDialog()
        ModificaFile()
    End Sub

    Private Sub mnuDebugTestModificaGriglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDebugTestModificaGriglia.Click
        ' Opens the same grid editor as mnuPreGaraModificaGriglieVisuale_Click but does not call
        ' ModificaFile afterwards.
        Dim dlg As New frmModificaGriglieEx
        dlg.ShowDialog()
    End Sub


    Private Sub mnuStampeTrailClassificaGSS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeTrailClassificaGSS.Click
        Dim dlg As New FrmStampaTrailGSS
        dlg.ShowDialog()
        ModificaFile()
    End Sub

    Private Sub mnuDebugImportaExcelTrailGSS_Click(sender As Object, e As EventArgs) Handles mnuDebugImportaExcelTrailGSS.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = LM.T("File Excel (*.xls)|*.xls")

        ' Cancelling the chooser exits before the import, so ModificaFile is not called.
        If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Same import with the same arguments as mnuImportaGaraTrailDaExcel_Click below; the two
        ' menu entries behave identically.
        ImportExcel.Instance.ImportaGaraTrailGSS(dlg.FileName, False)
        ModificaFile()
    End Sub
    Private Sub mnuImportaGaraTrailDaExcel_Click(sender As Object, e As EventArgs) Handles mnuImportaGaraTrailDaExcel.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = LM.T("File Excel (*.xls)|*.xls")

        If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
        ImportExcel.Instance.ImportaGaraTrailGSS(dlg.FileName, False)
        ModificaFile()
    End Sub

    Private Sub mnuImportaAlgeTempoFinale_Click(sender As Object, e As EventArgs) Handles mnuImportaAlgeTempoFinale.Click
        ' ModificaFile follows unconditionally, whether or not the import changed anything.
        FileImport.Instance.ImportaAlgeFinalTime()
        ModificaFile()
    End Sub

    Private Sub mnuImportaAlgeTempoFinaleStaffetta_Click(sender As Object, e As EventArgs) Handles mnuImportaAlgeTempoFinaleStaffetta.Click
        FileImport.Instance.ImportaAlgeFinalTimeRelay()
        ModificaFile()
    End Sub

    Private Sub mnuStampeOrisOpzioni_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisOpzioni.Click
        Dim dlg As New FrmOpzioniStampaOris
        ' Only an OK result calls ModificaFile; cancelling leaves the project state untouched.
        If dlg.ShowDialog = DialogResult.OK Then
            ModificaFile()
        End If
    End Sub

    Private Sub mnuVisualizzaPuntiPunzonati_Click(sender As Object, e As EventArgs) Handles mnuVisualizzaPuntiPunzonati.Click
        If Not VerificaV4(True) Then Exit Sub
        Dim dlg As New FrmPuntiOverview
        dlg.ShowDialog()
    End Sub

    Private Sub mnuExportaBranevanPunchingStatus_Click(sender As Object, e As EventArgs) Handles mnuExportaBranevanPunchingStatus.Click
        ' Single-instance guard: a second click while the window is open does nothing.
        If Not DlgMPPunching Is Nothing Then Exit Sub
        DlgMPPunching = New frmExportBranevan
        ' The closed handler is attached before Show so that every way of closing the window
        ' clears the field.
        AddHandler DlgMPPunching.FormClosed, AddressOf DlgMPPunchingClosed
        DlgMPPunching.MdiParent = Me
        DlgMPPunching.Show()
        ' Position is set after Show, placing the child at the left edge 130 pixels down inside
        ' the MDI client area.
        DlgMPPunching.Top = 130
        DlgMPPunching.Left = 0
    End Sub

    Private Sub DlgMPPunchingClosed(sender As Object, e As FormClosedEventArgs)
        DlgMPPunching = Nothing
    End Sub

    Private Sub mnuImportaIscrizioniUniversiadi2019_Click(sender As Object, e As EventArgs) Handles mnuImportaIscrizioniUniversiadi2019.Click
        Dim dlg As New FrmImportaIscrizioniWU
        dlg.ShowDialog()
    End Sub

    Private Sub mnuMDStampeClassificaTrailo_Click(sender As Object, e As EventArgs) Handles mnuMDStampeClassificaTrailo.Click
        ' Same discarded-race guard as the time-based ranking, since this print is also
        ' time-based.
        If MyEngine.Instance.Progetto.GaraMain.GareScarto > 0 Then
            MessageBox.Show(LM.T("Per la classifica a tempo non è possibile utilizzare le gare di scarto.") & vbCrLf &
                            LM.T("Modificare le gare di scarto a 0 e ricalcolare le classifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Uses the trail-specific position check instead of CalcolaPosizioniMD.
        ControllaCalcoloPosizioniTrail()
        StampePdf.Instance.StampaClassificaTrailMD(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
    End Sub

    Private Sub mnuMDStampeClassificaIstitutoGssTrailo_Click(sender As Object, e As EventArgs) Handles mnuMDStampeClassificaIstitutoGssTrailo.Click
        FrmWait.Show()
        ' DoEvents processes pending window messages so FrmWait paints before the synchronous
        ' calculation occupies the UI thread.
        Application.DoEvents()

        MyEngine.Instance.Progetto.CalcolaPunteggiGssTrailMD()
        ' The wait form is reset after the calculation and before the PDF is produced, so it is
        ' gone while the print runs.
        ResetWaitForm()

        StampePdf.Instance.StampaClassificaTrailGssMD(MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
    End Sub

    Private Sub ObterexLiveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuEsportaObterexLive.Click
        If Not DlgLive Is Nothing Then Exit Sub
        DlgLive = New frmObterexLive
        AddHandler DlgLive.FormClosed, AddressOf FrmLiveClosed
        DlgLive.MdiParent = Me
        DlgLive.Show()
        DlgLive.Top = 130
        DlgLive.Left = 0
    End Sub

    Private Sub FrmLiveClosed(sender As Object, e As FormClosedEventArgs)
        DlgLive = Nothing
        ' Unlike DlgMPPunchingClosed, closing this window also calls ModificaFile, so the project
        ' is treated as changed after the session.
        Instance.ModificaFile()
    End Sub


    Private Sub ExportJsonPuntiRadioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportJsonPuntiRadioToolStripMenuItem.Click
        ' Writes to a fixed path without a dialog, passing the current Gara and True.
        Engine.Exports.ExportJson.Instance.ExportPassaggiRadio("c:\temp\puntiradio.json", True, Gara)
    End Sub

    Private Sub ExportPercorsiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportPercorsiToolStripMenuItem.Click
        ExpXls.Instance.ExpXlsPercorsi("C:\temp\percorsi.xls")
    End Sub

    Private Sub ImportPercorsiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportPercorsiToolStripMenuItem.Click
        ImportExcel.Instance.ImportaPercorsi("C:\temp\percorsi.xls", TypeImportaPercorsi.SoloPercorsi, CType(-1, TypeCreazionePercorsi))
    End Sub

    Private Sub mnuUtilitaGiuriaDiGara_Click(sender As Object, e As EventArgs) Handles mnuUtilitaGiuriaDiGara.Click
        Dim dlg As New FrmEstrazioneUG
        dlg.ShowDialog()
        ModificaFile()
    End Sub

    ''' <summary>
    ''' Same dialog and flow as mnuUtilitaGiuriaDiGara_Click, reachable from a second menu.
    ''' </summary>
    Private Sub mnuMDUtilitaEstraiGiuriaGara_Click(sender As Object, e As EventArgs) Handles mnuMDUtilitaEstraiGiuriaGara.Click
        Dim dlg As New FrmEstrazioneUG
        dlg.ShowDialog()
        ModificaFile()
    End Sub

    Private Sub mnuEsportaFisoRsultatiXmlIof30Accorpate_Click(sender As Object, e As EventArgs) Handles mnuEsportaFisoRsultatiXmlIof30Accorpate.Click
        EsportaIof30FisoAccorpate()
    End Sub

    Private Sub mnuStampeTrailClassificheAccorpate_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificheAccorpate.Click
        StampePdf.Instance.StampaClassificaTrail(True, Nothing, False, False, False, True)
    End Sub


    Private Sub mnuStampeOpzioniAbilitaStampeClassifiche_Click(sender As Object, e As EventArgs) Handles mnuStampeOpzioniAbilitaStampeClassifiche.Click
        ' The option mirrors the item's Checked state as it stands after the click;
        ' AbilitazioniMenu runs afterwards so menu enabling can follow the new value.
        MyEngine.Instance.Opzioni.TrailAbilitaStampeClass = mnuStampeOpzioniAbilitaStampeClassifiche.Checked

        AbilitazioniMenu()
    End Sub

    Private Sub mnuEseguiVideoBrick_Click(sender As Object, e As EventArgs) Handles mnuEseguiVideoBrick.Click
        ' Launches an executable from the application's own directory; Process.Start raises an
        ' exception if the file is not there.
        Process.Start(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "VideoBrick.exe"))
    End Sub

    Private Sub mnuFileApriXml_Click(sender As Object, e As EventArgs) Handles mnuFileApriXml.Click
        ' CheckSave must return True before another race is loaded; otherwise the handler stops
        ' before the file chooser.
        If Not CheckSave() Then Exit Sub

        Dim dlg As New OpenFileDialog
        dlg.Filter = "ResultList IOF 3.0 (*.xml)|*.xml"
        dlg.ShowReadOnly = False
        dlg.FileName = ""
        If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
        ImportIof.Instance.ImportaGara(dlg.FileName)
        ' The window title is reset after the import whatever the import produced.
        Me.Text = LM.T("Obterex - Gestione Gare")
    End Sub

    Private Sub mnuPreGaraGruppiGrigliaSocieta_Click(sender As Object, e As EventArgs) Handles mnuPreGaraGruppiGrigliaSocieta.Click
        Dim dlg As New frmGruppiSocieta
        dlg.ShowDialog()
        ModificaFile()
    End Sub

    Private Sub mnuPreGaraModificaGriglieVisuale_Click(sender As Object, e As EventArgs) Handles mnuPreGaraModificaGriglieVisuale.Click
        Dim dlg As New frmModificaGriglieEx
        dlg.ShowDialog()
        ModificaFile()
    End Sub

    Private Sub mnuStampeTrofeoDelleRegioni_Click(sender As Object, e As EventArgs) Handles mnuStampeTrofeoDelleRegioni.Click
        Dim dlg As New FrmClassificaTrofeoRegioni
        dlg.ShowDialog()
    End Sub

    Private Sub mnuStampeTrailClassificheStaffetteEstesa_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificheStaffetteEstesa.Click
        StampePdf.Instance.StampaClassificaTrail(True, Nothing, False, True, True, False)
    End Sub

    Private Sub mnuStampeTrailClassificheStaffetteCategoria_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificheStaffetteEstesaCategoria.Click
        Dim dlg As New FrmSelCategorie

        dlg.ShowDialog()
        ' A Nothing category means the user closed the selector without choosing, so nothing is
        ' printed.
        If dlg.Categoria IsNot Nothing Then
            StampePdf.Instance.StampaClassificaTrail(False, dlg.Categoria, False, True, True, False)
        End If
    End Sub

    Private Sub mnuStampeTrailClassificheStaffetteEstesaAccorpate_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificheStaffetteEstesaAccorpate.Click
        ' With no merged categories (Count = 0) a warning is shown and the merged relay print is
        ' skipped.
        If Gara.Accorpate.Count <= 0 Then
            MessageBox.Show(LM.T("Categorie accorpate mancanti."), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        StampePdf.Instance.StampaClassificaTrail(True, Nothing, False, True, True, True)
    End Sub

    Private Sub ExportJsonStaffetteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportJsonStaffetteToolStripMenuItem.Click
        Dim nomefile As String
        Dim dlg As New SaveFileDialog
        dlg.Filter = LM.T("Classifiche JSON (*.json)|*.json")
        If dlg.ShowDialog = DialogResult.OK Then
            ' The Gara check happens after the file is chosen; with no race loaded the chosen name
            ' is dropped without a message.
            If Gara Is Nothing Then
                Exit Sub
            Else
                nomefile = dlg.FileName
                Engine.Exports.ExportJson.Instance.ClassificheStaffette(nomefile, True, Gara)
            End If
        End If
    End Sub

    Private Sub ExportBandiereToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportBandiereToolStripMenuItem.Click
        Dim dlg As New FolderBrowserDialog

        If dlg.ShowDialog = DialogResult.OK Then
            ' Four passes write flag images: all nations and regions, each once named by its IsoA3
            ' code and once by its IOC code, into the selected folder.
            For Each dati As DatiNazione In NationsManager.Instance.GetAll
                Dim filename = Path.Combine(dlg.SelectedPath, String.Format("{0}.png", dati.IsoA3))
                DatiNazione.SalvaFileBandiera(dati, filename)
            Next

            For Each dati As DatiNazione In NationsManager.Instance.GetRegioni
                Dim filename = Path.Combine(dlg.SelectedPath, String.Format("{0}.png", dati.IsoA3))
                DatiNazione.SalvaFileBandiera(dati, filename)
            Next


            For Each dati As DatiNazione In NationsManager.Instance.GetRegioni
                Dim filename = Path.Combine(dlg.SelectedPath, String.Format("{0}.png", dati.IOC))
                DatiNazione.SalvaFileBandiera(dati, filename)
            Next


            For Each dati As DatiNazione In NationsManager.Instance.GetAll
                Dim filename = Path.Combine(dlg.SelectedPath, String.Format("{0}.png", dati.IOC))
                DatiNazione.SalvaFileBandiera(dati, filename)
            Next
        End If
    End Sub

    Private Sub AppAndroidToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AppAndroidToolStripMenuItem.Click, mnuEsportaMDObterexAppAndroid.Click
        ' Shared by two menu items; OpenLink receives a fixed web address.
        OpenLink("https://play.google.com/store/apps/details?id=com.obterex.live&hl=it")
    End Sub

    Private Sub MD5ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MD5ToolStripMenuItem.Click
        Dim dlg As New frmMD5
        dlg.ShowDialog()
    End Sub

    Private Sub mnuTempoTrattaMinima_Click(sender As Object, e As EventArgs) Handles mnuTempoTrattaMinima.Click
        If Not VerificaV4(True) Then Exit Sub
        Dim dlg As New FrmTratte
        dlg.ShowDialog()
    End Sub

    Private Sub mnuEsportaObterexRegistraEventoLive_Click(sender As Object, e As EventArgs) Handles mnuEsportaObterexRegistraEventoLive.Click, mnuEsportaMDObterexRegistraEvento.Click
        ' Shared by two menu items, both opening the same fixed web address through OpenLink.
        OpenLink("https://www.service.example/ServiceLive.aspx")
    End Sub

    Private Sub mnuStampeAltroSequenzaPuntiPerAtleta_Click(sender As Object, e As EventArgs) Handles mnuStampeAltroSequenzaPuntiPerAtleta.Click
        Dim dlg As New FrmOrdineStampa2
        ' The dialog supplies both the grouping choice and the sort order; cancelling prints
        ' nothing.
        If dlg.ShowDialog <> DialogResult.OK Then Exit Sub

        Dim atleti = New List(Of Dati.DatiAtleta)
        ' Grouped mode sorts each category separately and appends the lists in the order of
        ' Gara.Categorie.Values; example by bib: category A with bibs 5 and 2, then B with bib 1,
        ' gives 2, 5, 1.
        If dlg.RagruppaCategoria Then
            For Each cat In Gara.Categorie.Values
                Dim lst = Gara.GetAtletiCategoria(cat)

                If dlg.Ordine = TipoOrdine.Nome Then
                    lst.Sort(New Compare.OrdinaPerNome)
                Else
                    lst.Sort(New Compare.OrdinaPettorale)
                End If

                atleti.AddRange(lst)
            Next
        Else
            ' Ungrouped mode sorts all athletes together, so the same example gives 1, 2, 5.
            atleti.AddRange(Gara.Atleti.Values)
            If dlg.Ordine = TipoOrdine.Nome Then
                atleti.Sort(New Compare.OrdinaPerNome)
            Else
                atleti.Sort(New Compare.OrdinaPettorale)
            End If

        End If

        StampePdf.Instance.StampaElencoPercorsiAtleta(atleti)
    End Sub

    Private Sub SidroidToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SidroidToolStripMenuItem.Click
        ' Two guards: no race object at all, or a race whose state compares at or below
        ' FileNonAperto, both show the same message and stop.
        If Gara Is Nothing Then
            MessageBox.Show("Gara non aperta")
            Exit Sub
        End If
        If Gara.StatoGara <= Enums.TypeStatoGara.FileNonAperto Then
            MessageBox.Show("Gara non aperta")
            Exit Sub
        End If
        Dim dlg As New OpenFileDialog
        dlg.Filter = "Excel (*.xls)|*.xls"
        If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
        ImportExcel.Instance.ImportaSiDroid(dlg.FileName)
    End Sub

    Private Sub mnuEseguiObterexTV_Click(sender As Object, e As EventArgs) Handles mnuEseguiObterexTV.Click
        Process.Start(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Obterex.TV.exe"))
    End Sub

    Private Sub SimulatoreTVToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SimulatoreTVToolStripMenuItem.Click
        Dim dlg As New frmSimulatoreTV
        dlg.ShowDialog()
    End Sub

    Private Sub CreaElencoDaGaraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreaElencoDaGaraToolStripMenuItem.Click
        If Gara Is Nothing Then Exit Sub

        ' Groups the race's athletes by NazioneSocieta; TryGetValue creates the list the first
        ' time a key is seen.
        Dim dic = New Dictionary(Of String, List(Of Dati.DatiAtleta))

        For Each atl In Gara.Atleti.Values
            Dim s = atl.NazioneSocieta

            Dim lst As List(Of Dati.DatiAtleta) = Nothing
            If Not dic.TryGetValue(s, lst) Then
                lst = New List(Of Dati.DatiAtleta)
                dic(s) = lst
            End If

            lst.Add(atl)
        Next

        ' The whole athlete list store is cleared before refilling, so only keys present in this
        ' race remain afterwards.
        Elenchi.Instance.Atleti.Clear()

        For Each k In dic.Keys
            Dim lst = dic(k)
            ' Inner dictionary keyed by Tessera; two athletes with the same key leave only the
            ' last one processed.
            Dim dicElenco = New Dictionary(Of String, Dati.ElencoAtleta)

            For Each atl In lst
                Dim ea = New Dati.ElencoAtleta
                ea.Tessera = atl.Tessera
                ' An empty Tessera falls back to WRE; if both are empty the athlete is skipped
                ' below and never stored.
                If String.IsNullOrEmpty(ea.Tessera) Then
                    ea.Tessera = atl.WRE
                End If
                ea.CodiceSocieta = atl.CodiceSocieta
                ea.Cognome = atl.Cognome
                ea.Nome = atl.Nome
                ea.Nazione = atl.Nazione
                ' Sesso is stored as the text of its integer value, e.g. an enum value of 1
                ' becomes "1".
                ea.Sesso = CStr(CInt(atl.Sesso))
                ea.CalleRo = atl.CalleRo
                ea.Iof = atl.WRE
                ea.NazioneSocieta = atl.NazioneSocieta
                ea.Data = atl.Data
                ea.Agonista = atl.Agonista
                ea.CodiceSocieta = atl.CodiceSocieta

                If String.IsNullOrEmpty(ea.Tessera) Then
                Else
                    ' Both nation fields are overwritten with the group key, so stored entries
                    ' always match the dictionary they sit in.
                    ea.NazioneDB = k
                    ea.NazioneSocieta = k
                    dicElenco(ea.Tessera) = ea
                End If
            Next

            ' Each key gets a fresh dictionary, which may be empty when none of its athletes had a
            ' Tessera or WRE.
            Elenchi.Instance.Atleti(k) = dicElenco
        Next


        ' Saving to disk happens once, after all groups have been rebuilt.
        Elenchi.Instance.SalvaAtletiDB()

    End Sub

    Private Sub mnuStampePuntiRitirabili_Click(sender As Object, e As EventArgs) Handles mnuStampePuntiRitirabili.Click
        Dim res = MessageBox.Show(LM.T("Controllare anche passaggi radio?"), LM.T("Stampa punti ritirabili"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' The print always runs; the answer only decides whether radio passages are included, Yes
        ' passing True and No passing False.
        StampePdf.Instance.StampaPuntiRitirabili(res = DialogResult.Yes)
    End Sub

    Private Sub mnuEsportaExcelTrofeoPiemonteLPilati_Click(sender As Object, e As EventArgs) Handles mnuEsportaExcelTrofeoPiemonteLPilati.Click
        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaTPLP, "Trofeo Pilati")
    End Sub

    Private Sub MnuImportaIscrizioniKnockOut_Click(sender As Object, e As EventArgs) Handles MnuImportaIscrizioniKnockOut.Click
        If Not VerificaV4(True) Then Exit Sub
        Dim dlg As New FrmIscrizioniKnockOut
        If dlg.ShowDialog() = DialogResult.OK Then
            ModificaFile()
        End If

    End Sub

    Private Sub mnuEsportaMDObterexLive_Click(sender As Object, e As EventArgs) Handles mnuEsportaMDObterexLive.Click
        If Not VerificaV4(True) Then Exit Sub
        ' Order matters: licence gate, then file sync, then position check, all before the dialog,
        ' which calls ModificaFile only on OK.
        If Not SincronizzaFile() Then Exit Sub
        ControllaCalcoloPosizioni()
        Dim dlg As New frmObterexLiveMD
        If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
        ModificaFile()
    End Sub

    Private Sub mnuBatterieSIAC_Click(sender As Object, e As EventArgs) Handles mnuBatterieSIAC.Click
        If Not VerificaV4(True) Then Exit Sub
        Dim dlg As New FrmBattery
        dlg.ShowDialog()
    End Sub

    Private Sub mnuMDImportaIscrizioniInternet_Click(sender As Object, e As EventArgs) Handles mnuMDImportaIscrizioniInternet.Click
        Dim dlg As New frmImportaFiso
        dlg.ShowDialog()
    End Sub

    Private Sub mnuExportIofEventorStartList_Click(sender As Object, e As EventArgs) Handles mnuEsportaIofEventorStartList.Click
        ' When no grid type is set the user is warned that start times will be missing; answering
        ' No cancels, Yes continues.
        If Gara.TipoGriglia = GrigliaType.Nessuna Then
            If MessageBox.Show(LM.T("Non è stato impostato il tipo griglia, il file verrà esportato senza tempi partenza. Continuare?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                Exit Sub
            End If
        End If
        Dim dlg As New FrmExportEventor
        ' The Eventor dialog must also return OK before the export runs.
        If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
        EsportaIof30(TipoEsportaIof30.StartListEventor, "StartList IOF 3.0 (*.xml)|*.xml")
    End Sub

    Private Sub mnuExportIofEventorResult_Click(sender As Object, e As EventArgs) Handles mnuEsportaIofEventorResult.Click
        Dim dlg As New FrmExportEventor

        If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
        EsportaIof30(TipoEsportaIof30.ResultEventor, "StartList IOF 3.0 (*.xml)|*.xml")
    End Sub

    Private Sub MnuMDStampeOpzioniUnaCategoriaPerFoglio_Click(sender As Object, e As EventArgs) Handles MnuMDStampeOpzioniUnaCategoriaPerFoglio.Click
        ' The stored option is set from this item and the matching item in the other print menu is
        ' checked to match, keeping both menus in sync.
        MyEngine.Instance.Opzioni.UnaCategoriaPerPagina = MnuMDStampeOpzioniUnaCategoriaPerFoglio.Checked
        MnuStampeOpzioniUnaCategoriaPerFoglio.Checked = MyEngine.Instance.Opzioni.UnaCategoriaPerPagina
    End Sub

    Private Sub mnuMDStampeSegreteriaCalleRoNoleggiateNomi_Click(sender As Object, e As EventArgs) Handles mnuMDStampeSegreteriaCalleRoNoleggiateNomi.Click
        Dim lst = New List(Of Dati.DatiAtleta)

        For Each atl In Gara.Atleti.Values
            ' Only athletes flagged Noleggio0 are collected, then sorted by OrdinaCard before
            ' printing.
            If atl.Noleggio0 Then lst.Add(atl)
        Next

        ' An empty selection shows an information message instead of printing an empty list.
        If lst.Count > 0 Then
            lst.Sort(New Compare.OrdinaCard)
            StampaElenco(lst, False, LMP.T("CALLERO NOLEGGIATE"))
        Else
            MessageBox.Show(LM.T("Nessuna CalleRo noleggiata."), LM.T("Stampa CalleRo"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub mnuStampeClassificheKnockout_Click(sender As Object, e As EventArgs) Handles mnuStampeClassificheKnockout.Click
        Dim dlg As New FrmStampaKnockout
        If dlg.ShowDialog = DialogResult.OK Then
            Try
                ' A free file name is obtained first; the PDF is opened only when the export
                ' reports success.
                Dim filepdf = Exp.GetFreeFile("Stampa", "pdf")
                Dim ok = ExpPDF.Instance.ExpPDFClassificaKnockout(filepdf, dlg.Stampa)
                If ok Then
                    OpenLink(filepdf)
                End If
            Catch ex As Exception
                MsgBoxEx.ShowException(ex.Message, LM.T("Impossibile creare il file di stampa pdf."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub mnuPreGaraSaltaPreparazioneGriglie_Click(sender As Object, e As EventArgs) Handles mnuPreGaraSaltaPreparazioneGriglie.Click
        ' Advances the state only from AtletiInseriti to Griglie; any other state is left
        ' unchanged, and ModificaFile is not called.
        If Gara.StatoGara = TypeStatoGara.AtletiInseriti Then
            Gara.StatoGara = TypeStatoGara.Griglie
        End If
    End Sub

    Private Sub mnuStampeOrisResultKnockout_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisResultKnockout.Click
        Dim dlg As New FrmStampaKnockout
        If dlg.ShowDialog = DialogResult.OK Then
            StampePdf.Instance.StampaOrisResultKnockout(dlg.Stampa)
        End If

    End Sub


    Private Sub mnuEsportaIofEventorKnockout_Click(sender As Object, e As EventArgs) Handles mnuEsportaIofEventorKnockout.Click
        EsportaIof30(TipoEsportaIof30.Knockout, "Overall Knockout IOF 3.0 (*.xml)|*.xml")
    End Sub

    Private Sub mnuOpzioniImpostazioniOris_Click(sender As Object, e As EventArgs) Handles mnuMDOpzioniImpostazioniOris.Click, mnuStampeOrisPersonalizzazione.Click, mnuOpzioniImpostazioniOris.Click
        If Not VerificaV4(True) Then Exit Sub
        ' The dialog edits the current IOC configuration; on OK it is saved into the project and
        ' ModificaFile follows.
        Dim dlg As New FrmIOCConfig(IOC.Instance.Config)
        If dlg.ShowDialog = DialogResult.OK Then
            IOC.Instance.SaveInProject(MyEngine.Instance.Progetto, IOC.Instance.Config)
            ModificaFile()
        End If
    End Sub

    Private Sub mnuUtilitaModificaPuntiRadio_Click(sender As Object, e As EventArgs) Handles mnuUtilitaModificaPuntiRadio.Click
        If Not VerificaV4(True) Then Exit Sub
        Dim dlg As New FrmPuntiRadioModifica
        dlg.ShowDialog()
        ModificaFile()
    End Sub

    Private Sub mnuImportaMicrogate_Click(sender As Object, e As EventArgs) Handles mnuImportaMicrogate.Click
        Dim dlg As New FrmImportaMicrogate
        dlg.ShowDialog()
        ModificaFile()
    End Sub

    Private Sub TimerCertificati_Tick(sender As Object, e As EventArgs) Handles TimerCertificati.Tick
        Dim oggi = DateTime.Now
        ' The timer disables itself on the first tick, so the check runs at most once per
        ' enabling.
        TimerCertificati.Enabled = False

        ' Compares dates only: a last update yesterday at 23:59 with now at 00:01 still triggers
        ' the import, while any earlier time today does not.
        If MyEngine.Instance.Opzioni.AggiornamentoCertificati.Date < oggi.Date Then
            ImportCertificati.Instance.ImportaCertificati(False)
        End If
    End Sub

    Private Sub MnuUtilitaScaricaDatiCertificatiMedici_Click(sender As Object, e As EventArgs) Handles MnuUtilitaScaricaDatiCertificatiMedici.Click
        ' Turns the timer off so the automatic daily check cannot run in addition to this manual
        ' download, which passes True instead of False.
        TimerCertificati.Enabled = False
        ImportCertificati.Instance.ImportaCertificati(True)
    End Sub


    Private Sub mnuImportaIofGrigliaDiPartenza_Click(sender As Object, e As EventArgs) Handles mnuImportaIofGrigliaDiPartenza.Click
        ' Opens the start-list import with the Standard extension; ModificaFile is not called
        ' afterwards.
        Dim dlg As New FrmImportaStartListIOF(Impex.IofExtension.Standard)

        dlg.ShowDialog()
    End Sub
End Class
