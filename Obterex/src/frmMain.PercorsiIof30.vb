' Wires main-menu commands to import, export and print operations for the race. The handlers ask
' for a file path and any needed confirmations, then pass the path to import or export singletons.
' For imports, they also pass a choice between replacing or adding courses and categories. Exports
' and most prints call SincronizzaFile first; on a station running as slave without manual mode,
' it reloads the race file and blocks the command if that file is missing. Every IOF 3.0 export
' goes through EsportaIof30, which picks the writer, validates the written XML and reports through
' ShowIofMessage. The FISO variants check category short names before reaching it.
Option Explicit On
Option Strict On

Imports VB = Microsoft.VisualBasic
Imports System
Imports System.IO
Imports System.IO.Path
Imports System.Windows.Forms
Imports System.Drawing
Imports Evnovo.Vb
Imports Evnovo.Windows
Imports Evnovo.Nations
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Services
Imports Obterex.Prints
Imports Obterex.Impex
Imports Obterex.Langs
Imports Obterex.LiveCenter
Imports Obterex.Symbols
Imports SourceGrid
Imports E = System.Environment


Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True without touching the file when the station is not a slave, or when the
    ''' manual-slave option is on. Otherwise it reloads through RefreshFile only if the file at
    ''' PercorsoFile exists. Example: slave in automatic mode with the file missing gives False, and
    ''' callers just Exit Sub with no message of their own.
    ''' </summary>
    Function SincronizzaFile() As Boolean
        If Not Slave Then Return True
        If MyEngine.Instance.Opzioni.ModalitaSlaveManuale Then Return True
        If IO.File.Exists(MyEngine.Instance.PercorsoFile) Then
            RefreshFile()
            Return True
        Else
            Return False
        End If
    End Function


    Private Sub ControllaAggiornamentiToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ControllaAggiornamentiToolStripMenuItem.Click, MnuMDHelpAggiornamenti.Click
        ' Builds the updater arguments: "-noclose" alone, or "-noclose -beta" when beta downloads
        ' are enabled. IIf returns Object, which String.Format turns back into text.
        StartAggiornamento(String.Format("-noclose{0}", IIf(MyEngine.Instance.Opzioni.ScaricaVersioniBeta, " -beta", "")))
    End Sub

#Region "Stampe Ricevute"

    Private Sub MnuStampeRicevute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        MnuStampeRicevute.Click, MnuSegreteriaRicevute.Click, mnuMDSocietaRicevute.Click
        ' Three menu entries in different menus share this single action.
        StampaTutteRicevutePDF()
    End Sub

#End Region

#Region "Esporta"

    Private Sub MnuEsportaExcelPersonalizzata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEsportaExcelPersonalizzata.Click
        ' The dialog does all of the export work itself; nothing is read back from it after it
        ' closes.
        Dim objStampa As New FrmEsportaExcel : objStampa.ShowDialog()
    End Sub

#End Region

#Region "Altre Opzioni"

    Private Sub ValutaCambioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpzioniValuta.Click
        Dim objFrm As New FrmValuta : objFrm.ShowDialog()
    End Sub

#End Region

#Region "Visual"

    Private Sub mnuEseguiVisual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEseguiVisual.Click
        ' Any failure starting the process, such as a missing visual.exe in the application
        ' folder, jumps to L0. The path is built from the executable's own directory, not the
        ' current working directory.
        On Error GoTo L0
        Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "visual.exe"))
        ' Without this exit, a successful start would fall through into the error message below.
        Exit Sub
L0:     MsgBox(LM.T("Errore caricamento 'visual.exe'."), MsgBoxStyle.Exclamation, "Errore")
    End Sub

#End Region

#Region "Gestione Percorsi"

    Private Sub MnuImportaSymbolsPercorsi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuImportaSymbolsPercorsi.Click
        Dim objDialog As New OpenFileDialog() With {
            .Filter = LM.T("Liste Descrittive Obterex Symbols 3 (*.ld3)|*.ld3|Liste Descrittive Obterex Symbols 2.x (*.ldo)|*.ldo")
        }
        ' Cancelling the file choice returns before the overwrite question, so nothing is asked or
        ' changed.
        If objDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Yes, meaning delete existing courses and categories, maps to
        ' TypeCreazionePercorsi.Sovrascrivi, and No maps to CreaNuovo. The same mapping is repeated in
        ' every course import below.
        Dim res = MessageBox.Show(LM.T("Cancellare percorsi e categorie già presenti?"), LM.T("Importa Symbols"),
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' The extension is lower-cased, so ".LD3" also takes the Symbols 3 path. Any other
        ' extension, not only .ldo, is handed to the 2.x reader.
        If GetExtension(objDialog.FileName).ToLower = ".ld3" Then
            FileImport.Instance.ImportaSymbols3(objDialog.FileName, TypeImportaPercorsi.Tutto,
                CType(IIf(res = DialogResult.Yes, TypeCreazionePercorsi.Sovrascrivi, TypeCreazionePercorsi.CreaNuovo), TypeCreazionePercorsi))
        Else
            FileImport.Instance.ImportaSymbols2(objDialog.FileName, TypeImportaPercorsi.Tutto,
                CType(IIf(res = DialogResult.Yes, TypeCreazionePercorsi.Sovrascrivi, TypeCreazionePercorsi.CreaNuovo), TypeCreazionePercorsi))
        End If
    End Sub

    ''' <summary>
    ''' Four menu entries, including the OCAD XML, Purple Pen and Condes ones, share this handler.
    ''' All of them read the file as IOF 2.0.3 course data through one importer.
    ''' </summary>
    Private Sub MnuImportaIofPercorsi_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MnuImportaIofPercorsi.Click, MnuImportaOcadXml.Click, MnuImportaPursePenPercorsi.Click,
        MnuImportaCondesPercorsi.Click
        Dim objDialog As New OpenFileDialog() With {
            .Filter = LM.T("Dati percorsi IOF 2.0.3 (*.xml)|*.xml")
        }
        If objDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim res = MessageBox.Show(LM.T("Cancellare percorsi e categorie già presenti?"), LM.T("Importa"),
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        FileImport.Instance.ImportaIOFPercorsi(objDialog.FileName, TypeImportaPercorsi.Tutto,
            CType(IIf(res = DialogResult.Yes, TypeCreazionePercorsi.Sovrascrivi, TypeCreazionePercorsi.CreaNuovo), TypeCreazionePercorsi))
    End Sub
    ''' <summary>
    ''' Same flow as the IOF 2.0.3 import, but the file goes to the IOF 3.0 course reader.
    ''' </summary>
    Private Sub Percorsixml30ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuImportaPurplePenPercorsi30.Click
        Dim objDialog As New OpenFileDialog() With {
            .Filter = LM.T("Dati percorsi IOF 3.0 (*.xml)|*.xml")
        }
        If objDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim res = MessageBox.Show(LM.T("Cancellare percorsi e categorie già presenti?"), LM.T("Importa"),
            MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        FileImport.Instance.ImportaIOFPercorsi30(objDialog.FileName, TypeImportaPercorsi.Tutto,
            CType(IIf(res = DialogResult.Yes, TypeCreazionePercorsi.Sovrascrivi, TypeCreazionePercorsi.CreaNuovo), TypeCreazionePercorsi))
    End Sub

    Private Sub MnuImportaOcadTxt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuImportaOcadTxt.Click
        Dim objDialog As New OpenFileDialog() With {
            .Filter = LM.T("File Tracciati Ocad 8 (*.txt)|*.txt")
        }
        ' Cancel here exits before the replace question, so existing courses stay untouched.
        If objDialog.ShowDialog <> DialogResult.OK Then Exit Sub
        Dim res = MessageBox.Show(LM.T("Cancellare percorsi e categorie già presenti?"), LM.T("Importa"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        FileImport.Instance.ImportaOcad(objDialog.FileName, TypeImportaPercorsi.Tutto, CType(IIf(res = DialogResult.Yes, TypeCreazionePercorsi.Sovrascrivi, TypeCreazionePercorsi.CreaNuovo), TypeCreazionePercorsi))
    End Sub

    Private Sub MnuImportaOcad8Staffette_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuImportaOcad8Staffette.Click
        Dim objDialog As New OpenFileDialog() With {
            .Filter = LM.T("File Tracciati Ocad 8 (*.txt)|*.txt")
        }
        If objDialog.ShowDialog <> DialogResult.OK Then Exit Sub
        Dim res = MessageBox.Show(LM.T("Cancellare percorsi e categorie già presenti?"), LM.T("Importa"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' The relay variant receives the same Yes answer twice: once mapped to the creation mode,
        ' and again as a plain Boolean fourth argument.
        FileImport.Instance.ImportaOcadStaffette(objDialog.FileName, TypeImportaPercorsi.Tutto, CType(IIf(res = DialogResult.Yes, TypeCreazionePercorsi.Sovrascrivi, TypeCreazionePercorsi.CreaNuovo), TypeCreazionePercorsi), res = DialogResult.Yes)
    End Sub

    Private Sub MnuImportaOcad10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuImportaOcad10.Click
        Dim objDialog As New OpenFileDialog() With {
            .Filter = LM.T("File Tracciati Ocad 10 (*.txt)|*.txt")
        }
        If objDialog.ShowDialog <> DialogResult.OK Then Exit Sub
        Dim res = MessageBox.Show(LM.T("Cancellare percorsi e categorie già presenti?"), LM.T("Importa Ocad 10"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        ' This second question has three buttons. Cancel aborts the whole import even though the
        ' replace question was already answered, because nothing has been imported yet at this
        ' point.
        Dim res1 = MessageBox.Show(LM.T("Creare anche le categorie con il nome del percorso?"), LM.T("Importa Ocad 10"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
        If res1 = DialogResult.Cancel Then Exit Sub
        ' Yes creates categories named after the courses through TypeImportaPercorsi.Tutto; No
        ' limits the import to SoloPercorsi.
        Dim bCreaCategorie = (res1 = DialogResult.Yes)
        ' The importer fills this list with problems it meets instead of throwing for each one;
        ' the list decides which message follows.
        Dim errs As New List(Of DatiErrore)
        Try
            ' The first answer chooses between clearing and adding, as in the other course imports;
            ' the second whether categories are created beside the courses.
            ImportOcad10.Instance.Import(objDialog.FileName, Gara, CType(IIf(bCreaCategorie, TypeImportaPercorsi.Tutto, TypeImportaPercorsi.SoloPercorsi), TypeImportaPercorsi),
                CType(IIf(res = DialogResult.Yes, TypeCreazionePercorsi.Sovrascrivi, TypeCreazionePercorsi.CreaNuovo), TypeCreazionePercorsi), errs)
            ' Any collected problem replaces the success message with the log window, so a partly
            ' imported file is never reported as fully done.
            If errs.Count > 0 Then
                Dim frmErr As New FrmLog(errs)
                frmErr.ShowDialog()
            Else
                MessageBox.Show(LM.T("Percorsi e Categorie importate"), LM.T("Importa origare"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            ' Only exceptions that escape the importer reach here; the file may already be partly
            ' applied, and just the message text is shown.
            MsgBox(LM.T("Errore di apertura file: {0}", ex.Message), MsgBoxStyle.Critical, LM.T("Errore"))
            Return
        End Try
    End Sub

    Private Sub MnuEsportaFormatoIofPercorsi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEsportaFormatoIofPercorsi.Click
        ' On a slave station whose race file is missing, the export is abandoned before the save
        ' dialog appears.
        If Not SincronizzaFile() Then Exit Sub
        Dim objDialog As New SaveFileDialog() With {
            .Filter = LM.T("Dati percorsi IOF 2.0.3 (*.xml)|*.xml")
        }
        If objDialog.ShowDialog <> DialogResult.OK Then Exit Sub
        ExpIof.Instance.ExportPercorsi(objDialog.FileName)
    End Sub

#End Region

#Region "Percorsi IOF 3.0"

    ''' <summary>
    ''' The WinSplits XML menu entry produces exactly the same IOF 3.0 individual result list.
    ''' </summary>
    Private Sub MnuEsportaIOF30Risultati_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles MnuEsportaIOF30Risultati.Click, MnuEsportaWinSplitXML.Click
        EsportaIof30(TipoEsportaIof30.Result, "ResultList IOF 3.0 (*.xml)|*.xml")
    End Sub
    Private Sub MnuEsportaIOF30Staffette_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles MnuEsportaIOF30Staffette.Click
        EsportaIof30(TipoEsportaIof30.ResultTeam, "ResultList IOF 3.0 (*.xml)|*.xml")
    End Sub

    Private Sub MnuEsportaIOF30Griglia_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles MnuEsportaIOF30Griglia.Click
        ' The question appears only when no grid type is set, because AndAlso skips it otherwise.
        ' Answering No aborts; Yes exports start lists with no start times.
        If Gara.TipoGriglia = GrigliaType.Nessuna AndAlso MessageBox.Show(LM.T("Non è stato impostato il tipo griglia, il file verrà esportato senza tempi partenza. Continuare?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Return
        EsportaIof30(TipoEsportaIof30.StartList, "StartList IOF 3.0 (*.xml)|*.xml")
    End Sub

    Private Sub mnuEsportaIOF30GrigliaStaffette_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEsportaIOF30GrigliaStaffette.Click
        EsportaIof30(TipoEsportaIof30.StartListRelay, "StartList IOF 3.0 (*.xml)|*.xml")
    End Sub

#End Region

#Region "Percorsi IOF 3.0 FasiscoWeb"

    Private Sub MnuEsportaFisoRisultatiIOF_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles MnuEsportaFisoRisultatiIOF.Click
        ' carica i codici dalle schede per forzare la validazione delle schede per l'esposrtazione nel formato
        For Each objAtl As DatiAtleta In Gara.Atleti.Values
            ' Athletes in situation PAR or NPA are skipped. Every other athlete's card is checked
            ' with the "FIN" argument before the export reads the data.
            If objAtl.Situazione <> TypeSituazione.PAR AndAlso objAtl.Situazione <> TypeSituazione.NPA Then
                CardService.Instance.CheckCard(objAtl, objAtl.CalleRo, Module1.strNomeChiave, "FIN")
            End If
        Next
        ' The card checks above run before the closed-race and category checks, so they happen
        ' even if the user later cancels.
        EsportaIof30Fiso(TipoEsportaIof30.Result)
    End Sub

    Private Sub MnuEsportaFisoRisultatiIOFStaffette_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles MnuEsportaFisoRisultatiIOFStaffette.Click
        EsportaIof30Fiso(TipoEsportaIof30.ResultTeam)
    End Sub

    ''' <summary>
    ''' Runs three gates in order: race closed, individual file on a relay race, then category short
    ''' names. Any No or Cancel stops before the save dialog. StatoGara is compared as an ordered
    ''' value, so every state below GaraChiusa triggers the question.
    ''' </summary>
    Private Sub EsportaIof30Fiso(ByVal tipo As TipoEsportaIof30)
        ' verifica che la gara sia chiusa
        If Gara.StatoGara < TypeStatoGara.GaraChiusa Then
            If MessageBox.Show(LM.T("La gara non è ancora stata chiusa, esportare il file lo stesso?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If
        ' Only the individual result type on a relay race is warned about; the team export passes
        ' this check silently.
        If tipo = TipoEsportaIof30.Result AndAlso Gara.TipoGara = TypeGara.Staffetta Then
            If MessageBox.Show(LM.T("Si sta esportando il file gara individuale di una gara a staffetta (il sito FISO per questa gara si aspetta il formato IOF Staffetta). Continuare?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If
        ' verifica i nomi breve delle categorie
        Dim cats As New List(Of DatiCategoria)
        ' The categories are copied into a list so the same list can be verified, corrected in
        ' place by CaricaNomiBrevi, and verified again.
        cats.AddRange(Gara.Categorie.Values)
        Dim errs = FisoWeb.Instance.VerificaNomiBreveCategorieFiso(cats)
        If errs.Count > 0 Then
            ' chiede se caricare
            Select Case MessageBox.Show(LM.T("I nomi categorie brevi devono corrispondere a quelle previste dalla FISO, alcune categorie non hanno il nome breve valido.") & vbCrLf & LM.T("Caricare i nomi corretti?"), "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    FisoWeb.Instance.CaricaNomiBrevi(cats)
                    ' Verification runs again after loading names. If any name is still invalid,
                    ' the export stops and the user is asked to fix it by hand. Names known to be
                    ' invalid therefore go out only when the user chose No.
                    errs = FisoWeb.Instance.VerificaNomiBreveCategorieFiso(cats)
                    If errs.Count > 0 Then
                        MessageBox.Show(LM.T("Non è stato possibile sostituire tutti i nomi brevi.") & vbCrLf & LM.T("Andare nelle categorie e modificare manualmente il nome breve con un nome valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Case DialogResult.No
                    ' continua cosi
                Case DialogResult.Cancel
                    ' annullato
                    Exit Sub
            End Select
        End If

        EsportaIof30(tipo, "ResultList IOF 3.0 (*.xml)|*.xml")
    End Sub

#End Region

#Region "Percorsi IOF 3.0 Fasisco Web - Categorie Accorpate"

    ''' <summary>
    ''' Same gates as the individual FISO export, minus the relay check. It works directly on
    ''' Gara.Accorpate rather than a copied list and always writes the ResultAccorpate type.
    ''' </summary>
    Private Sub EsportaIof30FisoAccorpate()
        ' verifica che la gara sia chiusa
        If Gara.StatoGara < TypeStatoGara.GaraChiusa Then
            If MessageBox.Show(LM.T("La gara non è ancora stata chiusa, esportare il file lo stesso?"), "", MessageBoxButtons.YesNo) = DialogResult.No Then Exit Sub
        End If
        ' verifica i nomi breve delle categorie
        Dim errs = FisoWeb.Instance.VerificaNomiBreveCategorieFiso(Gara.Accorpate)
        If errs.Count > 0 Then
            ' chiede se caricare
            Select Case MessageBox.Show(LM.T("I nomi categorie brevi devono corrispondere a quelle previste dalla FISO, alcune categorie non hanno il nome breve valido.") & vbCrLf & LM.T("Caricare i nomi corretti?"), "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    FisoWeb.Instance.CaricaNomiBrevi(Gara.Accorpate)
                    ' Names are loaded into Gara.Accorpate itself, so the corrections stay in the
                    ' race data even if the export is later cancelled in the save dialog.
                    errs = FisoWeb.Instance.VerificaNomiBreveCategorieFiso(Gara.Accorpate)
                    If errs.Count > 0 Then
                        MessageBox.Show(LM.T("Non è stato possibile sostituire tutti i nomi brevi.") & vbCrLf & LM.T("Andare nelle categorie e modificare manualmente il nome breve con un nome valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Exit Sub
                    End If
                Case DialogResult.No
                    ' continua cosi
                Case DialogResult.Cancel
                    ' annullato
                    Exit Sub
            End Select
        End If

        EsportaIof30(TipoEsportaIof30.ResultAccorpate, "ResultList IOF 3.0 (*.xml)|*.xml")
    End Sub

#End Region

    ''' <summary>
    ''' Central IOF 3.0 writer. It syncs the file, asks for the output path, dispatches on tipo to
    ''' the matching ExportIof30 method, then validates what was written. The filter text is
    ''' translated through LM.T before use, so callers pass the source-language text.
    ''' </summary>
    Private Sub EsportaIof30(ByVal tipo As TipoEsportaIof30, ByVal filtro As String)
        If Not SincronizzaFile() Then Exit Sub
        Dim objDialog As New SaveFileDialog() With {
            .Filter = LM.T(filtro)
        }
        If objDialog.ShowDialog <> DialogResult.OK Then Exit Sub
        ' The Try covers both writing and validation, so an exception in either one shows the
        ' error box and skips the validation report.
        Try
            Select Case tipo
                Case TipoEsportaIof30.Result
                    ExportIof30.Instance.ExportResults(objDialog.FileName, Gara)
                Case TipoEsportaIof30.ResultTeam
                    ExportIof30.Instance.ExportResultsTeam(objDialog.FileName, Gara)
                Case TipoEsportaIof30.StartList
                    ExportIof30.Instance.ExportStartList(objDialog.FileName, Gara)
                Case TipoEsportaIof30.StartListRelay
                    ExportIof30.Instance.ExportStartListRelay(objDialog.FileName, Gara)
                Case TipoEsportaIof30.ResultAccorpate
                    ExportIof30.Instance.ExportResultsAccorpate(objDialog.FileName, Gara)
                Case TipoEsportaIof30.ResultEventor
                    ' The Eventor variants call the same writers as the plain ones but pass
                    ' IofExtension.Standard explicitly.
                    ExportIof30.Instance.ExportResults(objDialog.FileName, Gara, IofExtension.Standard)
                Case TipoEsportaIof30.StartListEventor
                    ' The Eventor start list passes 0 as the last argument; the start-number
                    ' variant below passes the value from AskPartenza instead.
                    ExportIof30.Instance.ExportStartList(objDialog.FileName, Gara, IofExtension.Standard, 0)
                Case TipoEsportaIof30.Knockout
                    ' For knockout results, a second dialog collects the options after the save
                    ' path has been chosen. Cancelling it exits without writing a file or showing
                    ' any validation message.
                    Dim objSel As New FrmStampaKnockout
                    objSel.ShowIofXmlOptions()
                    If objSel.ShowDialog = DialogResult.OK Then
                        ' The chosen time mode is converted to TypeKnockoutExportTime and stored
                        ' on the dialog's Stampa object, which is then passed whole to the writer.
                        objSel.Stampa.ExportTimeModeXml = CType(objSel.EsportaTempoXml, TypeKnockoutExportTime)
                        ExportIof30.Instance.ExportResultsKnockout(objDialog.FileName, Gara, objSel.Stampa)
                    Else
                        Exit Sub
                    End If
                Case TipoEsportaIof30.ResultTeamNC
                    ExportIof30.Instance.ExportResultsTeam(objDialog.FileName, Gara, IofExtension.EventorTeamNC)
                Case TipoEsportaIof30.StartListPartenza
                    Dim part As Integer = AskPartenza()
                    ' A result of zero or less is treated as a cancelled choice, so no start list
                    ' is written.
                    If part <= 0 Then Exit Sub
                    ExportIof30.Instance.ExportStartList(objDialog.FileName, Gara, IofExtension.Standard, part)
                Case Else
                    ' Types without a case here leave without writing or validating anything.
                    Exit Sub
            End Select
            Dim logs As New List(Of String)
            ' Validation reads back the file just written and appends each problem as a line to
            ' logs. An empty list means the file passed.
            ExportIof30.Instance.Validate(objDialog.FileName, logs)
            ShowIofMessage(logs)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return
        End Try
    End Sub

    ''' <summary>
    ''' An empty list gives the success box. Otherwise, a header, two line breaks and then each
    ''' entry on its own line are shown as a warning. Example: logs "A" and "B" give the header, a
    ''' blank line, then "A" and "B" on separate lines. The file stays on disk either way.
    ''' </summary>
    Sub ShowIofMessage(ByVal logs As List(Of String))
        If logs.Count > 0 Then
            Dim msg As String = LM.T("File creato ma con errori di validazione.") & vbCrLf & vbCrLf
            For Each s In logs
                msg = String.Format("{0}{1}{2}", msg, s, vbCrLf)
            Next
            MessageBox.Show(msg, "Iof 3.0", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            MessageBox.Show(LM.T("File creato (Validazione Ok)"), "Iof 3.0", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

#Region "Stampa Griglia"

    Private Sub MnuPreGaraOrdine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuPreGaraOrdine.Click
        ' The warning appears only when the grid was built in group mode, since reordering loses
        ' the grouping by club; No leaves the order dialog unopened.
        If Gara.GriglieUsaGruppi AndAlso MessageBox.Show(LM.T("La griglia è stata creata in modalità gruppi, se si modifica l'ordine si perde il raggruppamento per società.") & vbCrLf & LM.T("Continuare?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.No Then Exit Sub
        Dim objDialog As New FrmOrdineGriglia
        objDialog.ShowDialog()
    End Sub

    Private Sub CategorieSenzaSpaziLiberiToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuStampeGrigliaTutteSenzaVacanti.Click
        If Not SincronizzaFile() Then Exit Sub
        ' Syncs first, like the other grid prints, so a slave station prints from the current
        ' file.
        StampaGrigliaCategorieSenzaVacanti()
    End Sub

#End Region

#Region "Esporta Wincat Splits"

    Private Sub MnuEsportaFormatoWinSplits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEsportaFormatoWinSplitsTxt.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim objDialog As New SaveFileDialog() With {
            .Filter = LM.T("WinSplits (*.txt)|*.txt")
        }
        If objDialog.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Writes the WinSplits text file to the chosen path after syncing.
        ExpWinSplits.Instance.ExpTxt(objDialog.FileName)
    End Sub

#End Region

#Region "Elenchi"
    Private Sub MnuEsportaElenchi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuEsportaElenchi.Click, MnuMDElencoEsporta.Click
        Dim objSave As New SaveFileDialog() With {
            .Filter = LM.T("File Zip (*.zip)|*.zip")
        }
        If objSave.ShowDialog <> DialogResult.OK Then Exit Sub
        ' No sync call is made here, unlike the race exports; the backup goes straight to the
        ' chosen zip path.
        Elenchi.Instance.CreaBackupElenchi(objSave.FileName)
    End Sub

    Private Sub MnuImportaElenchi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuImportaElenchi.Click, MnuMDElencoImporta.Click
        Dim objOpen As New OpenFileDialog() With {
            .Filter = LM.T("File Zip (*.zip)|*.zip")
        }
        If objOpen.ShowDialog <> DialogResult.OK Then Exit Sub
        ' The wait form is shown and DoEvents lets it paint before the blocking restore starts. It
        ' is closed on both the success and the failure path, so it never stays open after an
        ' error.
        FrmWait.Show() : Application.DoEvents()
        Try
            Elenchi.Instance.ApriBackupElenchi(objOpen.FileName)
            FrmWait.Close()
        Catch ex As Exception
            FrmWait.Close()
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore file elenchi."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Exit Sub
        End Try
    End Sub

    Private Sub MnuResetElenchi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuResetElenchi.Click, MnuMDElencoResetElenchi.Click
        ' Nothing is cleared unless the user answers Yes. A failure inside ResetElenchi is
        ' reported, and the lists may be partly cleared.
        If MessageBox.Show(LM.T("Tutti gli elenchi verranno cancellati (Atleti, Società, Nazioni, Liste Base), continuare?"), LM.T("Reset Elenchi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Try
                Elenchi.Instance.ResetElenchi()
            Catch ex As Exception
                MsgBoxEx.ShowException(ex.Message, LM.T("Reset elenchi."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
                Exit Sub
            End Try
        End If
    End Sub
#End Region

#Region "CalleRo"

    Private Sub MnuUtilitaCardNoleggio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuUtilitaCardNoleggio.Click
        Dim objFrm As New FrmGestioneCalleRo
        objFrm.ShowDialog()
    End Sub

#End Region

#Region "Stampe"

    Private Sub MnuStampeCalleRoNoleggiate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuStampeCalleRoNoleggiate.Click
        If Not SincronizzaFile() Then Exit Sub
        ' True is passed from the rented-cards entry; the available-cards entry below passes False
        ' to the same print.
        StampaCard(True)
    End Sub
    Private Sub MnuStampeCalleRoDisponibili_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuStampeCalleRoDisponibili.Click
        If Not SincronizzaFile() Then Exit Sub
        StampaCard(False)
    End Sub

#End Region

    Private Sub ElencoSpaziLiberiToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MnuStampaGrigliaSpaziLiberi.Click
        If Not SincronizzaFile() Then Exit Sub
        ' The first argument True with no category is used by both whole-race entries. They differ
        ' only in the last flag, which the X3 entry sets to True.
        StampaGrigliaCategorieSoloVacanti(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
    End Sub
    Private Sub MnuStampaGrigliaSpaziLiberiX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuStampaGrigliaSpaziLiberiX3.Click
        If Not SincronizzaFile() Then Exit Sub
        StampaGrigliaCategorieSoloVacanti(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
    End Sub

    Private Sub MnuStampaGrigliaSpaziLiberiCat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MnuStampaGrigliaSpaziLiberiCat.Click
        Dim objCateg As New FrmSelCategorie
        If objCateg.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Both an OK result and an actual selected category are required. The print then runs for
        ' that category alone, with the first argument False.
        If objCateg.Categoria Is Nothing Then Exit Sub
        StampaGrigliaCategorieSoloVacanti(False, objCateg.Categoria, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
    End Sub

    Private Sub mnuStampeStaffetteGriglia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeStaffetteGriglia.Click
        ' The relay grid prints do not call SincronizzaFile first, unlike the individual grid
        ' prints above.
        StampePdf.Instance.StampaGrigliaStaffette(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
    End Sub

    Private Sub mnuStampaStaffetteGrigliaCategoria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeStaffetteGrigliaCategoria.Click
        StampePdf.Instance.StampaGrigliaStaffetteCategoria()
    End Sub
    Private Sub mnuStampeStaffetteGrigliaFrazionista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeStaffetteGrigliaFrazionista.Click
        ' The per-runner relay grid is printed for the whole race, with no category and both
        ' trailing flags False.
        StampePdf.Instance.StampaGrigliaMinutiStaffette(True, Nothing, False, False)
    End Sub

    Private Sub MnuStampaStaffetteGrigliaPerFrazioni_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MnuStampaStaffetteGrigliaPerFrazioni.Click
        Dim objFraz As New frmStampaFrazione()
        objFraz.ShowDialog()
    End Sub

    Private Sub mnuStampeStaffetteClassifiche_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeStaffetteClassifiche.Click
        ' Full relay standings pass 0 as the leg argument. The partial-standings entry below
        ' passes the leg chosen in frmFrazione.
        StampePdf.Instance.StampaClassificheStaffette(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, 0)
    End Sub
    Private Sub mnuStampeStaffetteClassificheParziali_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStampeStaffetteClassificheParziali.Click
        Dim objFraz As New frmFrazione
        ' Closing the leg dialog without OK prints nothing.
        If objFraz.ShowDialog <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaClassificheStaffette(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, objFraz.Frazione)
    End Sub

End Class
