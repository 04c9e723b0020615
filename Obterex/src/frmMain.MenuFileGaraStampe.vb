' Handles the main form's commands for text exports, files, race setup, pre-race work and
' printing. Most handlers first compare Gara.StatoGara with the ordered TypeStatoGara stages, then
' open a modal form or call a singleton engine object such as ExpTxt, StampePdf, Helpers or
' AssegnaPercorsi. The text exports share one path: a stage check, then a SaveFileDialog, then
' SincronizzaFile, then the export call (usually while FrmWait is shown), then a confirmation box.
' If the option ApriFileDopoCreazione is set, the new file is then opened. Handlers that change
' race data call ModificaFile afterwards, and the start command also moves the stage forward and
' saves a backup.
Imports System.IO
Imports SourceGrid
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Controllers
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers
Imports Obterex.Prints

Partial Friend Class frmMain
    Inherits Form

#Region "Menu Expert"
    ''' <summary>
    ''' Writes the overall ranking to a text file. It is allowed only once the race has been
    ''' started.
    ''' </summary>
    Public Sub MnuExpTxtClassifica_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuExpTxtClassifica.Click
        Dim SaveFileDialog1 As New SaveFileDialog 'save file dialog
        Dim i As Short
        Dim esito As Boolean
        ' The check uses the numeric order of TypeStatoGara, so every stage before Partenza is
        ' refused and every later stage is accepted.
        If Gara.StatoGara < TypeStatoGara.Partenza Then
            MsgBox(LM.T("Impossibile esportare file, non è ancora stata data la partenza."), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If
        ' Any error from here on jumps to Err_Renamed, which closes the wait window, resets the
        ' cursor and shows the error instead of the success box. An error of the export itself is
        ' shown by ExpTxtClassifica, whose False result likewise ends the command.
        On Error GoTo Err_Renamed
        i = FreeFile()
        SaveFileDialog1.FileName = LM.T("Classifica.txt")
        SaveFileDialog1.Filter = LM.T("File Testo (*.txt)|*.txt")
        SaveFileDialog1.OverwritePrompt = True
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' If synchronisation fails, the command ends quietly after the user has already picked a
        ' file name, and nothing is written.
        If Not SincronizzaFile() Then Exit Sub

        FrmWait.Show()
        esito = ExpTxt.Instance.ExpTxtClassifica(SaveFileDialog1.FileName, Nothing)
        ' The wait window closes whatever the export returned, so it never stays on screen behind
        ' the result.
        FrmWait.Close()
        If Not esito Then Exit Sub
        MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(SaveFileDialog1.FileName)), MsgBoxStyle.Information, "Obterex")

        ' This runs only after the modal success box has been dismissed, so the file opens after
        ' the user has seen the confirmation.
        If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(SaveFileDialog1.FileName)

        ' This exit keeps the normal path from running on into the error label below.
        Exit Sub
Err_Renamed:
        ' The error may come before FrmWait.Show, for example from the dialog or from
        ' SincronizzaFile, so the window is closed only if it is actually showing.
        If FrmWait.Visible Then
            FrmWait.Close()
        End If
        Cursor.Current = Cursors.Default
        Evnovo.Windows.MsgBoxEx.ShowException(Err.Description, LM.T("Errore creazione file."), Err.GetException(), MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
    End Sub
    ''' <summary>
    ''' Writes the club ranking to a text file. Unlike the overall ranking, this handler has no
    ''' error label, so exceptions from the export leave this method.
    ''' </summary>
    Public Sub MnuExpTxtClassSocieta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuExpTxtClassSocieta.Click
        Dim SaveFileDialog1 As New SaveFileDialog 'save file dialog
        Dim esito As Boolean
        If Gara.StatoGara < TypeStatoGara.Partenza Then
            MsgBox(LM.T("Impossibile esportare file, non è ancora stata data la partenza."), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If
        SaveFileDialog1.FileName = LM.T("Classifica Società.txt")
        SaveFileDialog1.Filter = LM.T("File Testo (*.txt)|*.txt")
        SaveFileDialog1.OverwritePrompt = True
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If Not SincronizzaFile() Then Exit Sub
        FrmWait.Show()
        ' The GSS scoring type has its own club-ranking exporter. Every other PunteggiType uses
        ' the generic one.
        If Gara.TipoPunteggio = PunteggiType.GSS Then
            esito = ExpTxt.Instance.ExpTXTClassificaSocietaGSS(SaveFileDialog1.FileName)
        Else
            esito = ExpTxt.Instance.ExpTXTClassificaSocieta(SaveFileDialog1.FileName)
        End If
        FrmWait.Close()
        ' The cursor is reset here because the export may have left a wait cursor in place.
        Cursor.Current = Cursors.Default
        If Not esito Then Exit Sub
        MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(SaveFileDialog1.FileName)), MsgBoxStyle.Information, "Obterex")
        If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(SaveFileDialog1.FileName)
    End Sub
    ''' <summary>
    ''' Writes the results file in FISO format. Two menu items share this handler. No wait window is
    ''' shown, so the error path only has to restore the cursor.
    ''' </summary>
    Public Sub MnuExpTxtFileFiso_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuExpTxtFileFiso.Click, MnuEsportaFisoRisultatiTxt.Click
        Dim SaveFileDialog1 As New SaveFileDialog 'save file dialog
        Dim i As Short
        If Gara.StatoGara < TypeStatoGara.Partenza Then
            MsgBox(LM.T("Impossibile esportare file, non è ancora stata data la partenza."), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If
        On Error GoTo Err_Renamed
        i = FreeFile()
        SaveFileDialog1.OverwritePrompt = True
        ' This default name is a literal, while the other exports use a name passed through LM.T.
        SaveFileDialog1.FileName = "anno_201x_gara_xx.txt"
        SaveFileDialog1.Filter = LM.T("File Testo (*.txt)|*.txt")
        SaveFileDialog1.OverwritePrompt = True
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If Not SincronizzaFile() Then Exit Sub
        ' A False result ends the command with no success box, in the same way as the other
        ' exports.
        If Not ExpTxt.Instance.ExpTxtFileFiso(SaveFileDialog1.FileName) Then Exit Sub
        MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(SaveFileDialog1.FileName)), MsgBoxStyle.Information, "Obterex")
        If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(SaveFileDialog1.FileName)

        Exit Sub
Err_Renamed:
        Cursor.Current = Cursors.Default
        Evnovo.Windows.MsgBoxEx.ShowException(Err.Description, LM.T("Errore creazione file."), Err.GetException(), MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
    End Sub
    Public Sub MnuExpTxtGrigliaTempi_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuExpTxtGrigliaTempi.Click
        ExpTxtGrigliaTempi()
    End Sub
    ''' <summary>
    ''' Exports the start grid with times. It needs the Griglie stage or later rather than Partenza,
    ''' because grid times exist before the start. It uses Try/Catch instead of On Error.
    ''' </summary>
    Private Sub ExpTxtGrigliaTempi()
        Dim SaveFileDialog1 As New SaveFileDialog 'save file dialog
        If Gara.StatoGara < TypeStatoGara.Griglie Then
            MsgBox(LM.T("Impossibile esportare file, griglie non ancora create."), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If
        SaveFileDialog1.FileName = LM.T("Griglia.txt")
        SaveFileDialog1.Filter = LM.T("File Testo (*.txt)|*.txt")
        SaveFileDialog1.OverwritePrompt = True
        If SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If Not SincronizzaFile() Then Exit Sub
        FrmWait.Show()
        ' Refresh makes the wait window paint before the export keeps the UI thread busy.
        FrmWait.Refresh()
        ' Only the export call is guarded. Exceptions from the dialog or from SincronizzaFile are
        ' not caught here.
        Try
            ExpTxt.Instance.ExpTxtGrigliaTempi(SaveFileDialog1.FileName)
        Catch ex As Exception
            ' On failure the wait window and the cursor are restored before the error box, and the
            ' method exits so the success message is never shown.
            FrmWait.Close()
            Cursor.Current = Cursors.Default
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
            Exit Sub
        End Try
        FrmWait.Close()
        Cursor.Current = Cursors.Default
        MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(SaveFileDialog1.FileName)), MsgBoxStyle.Information, "Obterex")
        If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(SaveFileDialog1.FileName)

    End Sub
#End Region

#Region "Menu File"
    ''' <summary>
    ''' The recent-file slots are zero-based: the first menu entry opens index 0. Each slot has a
    ''' classic item and an MD item bound to the same handler.
    ''' </summary>
    Public Sub MnuFileFilesRecenti1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuFileFilesRecenti1.Click, MnuMDFileRecente1.Click
        ApriFileRecente(0)
    End Sub
    Public Sub MnuFileFilesRecenti2_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuFileFilesRecenti2.Click, MnuMDFileRecente2.Click
        ApriFileRecente(1)
    End Sub
    Public Sub MnuFileFilesRecenti3_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuFileFilesRecenti3.Click, MnuMDFileRecente3.Click
        ApriFileRecente(2)
    End Sub
    Public Sub MnuFileFilesRecenti4_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuFileFilesRecenti4.Click, MnuMDFileRecente4.Click
        ApriFileRecente(3)
    End Sub
    ''' <summary>
    ''' Saving is refused only in the FileNonAperto stage. Any later stage goes straight to
    ''' SalvaFile.
    ''' </summary>
    Public Sub mnuFileSave_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileSave.Click, MnuMDFileSalva.Click
        If Gara.StatoGara = TypeStatoGara.FileNonAperto Then
            MsgBox(LM.T("Nessun file aperto. Selezionare 'Nuovo' o 'Apri' dal menù File."), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If
        SalvaFile()
    End Sub
    Public Sub mnuFileSaveAs_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuFileSaveAs.Click, MnuMDFileSalvaCon.Click
        SalvaConNome()
    End Sub
#End Region

#Region "Menu gara"
    ''' <summary>
    ''' ModificaFile runs after the payments dialog closes, whatever the user did in it, so the file
    ''' is always marked as changed.
    ''' </summary>
    Public Sub MnuGaraGestionePagamenti_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuGaraGestionePagamenti.Click, mnuMDGestionePagamenti.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim f As New FrmPagamenti
        f.ShowDialog()
        ModificaFile()
    End Sub
    Public Sub MnuGaraSportident_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuGaraSportident.Click
        Dim f As New FrmControlloSI
        f.ShowDialog()
    End Sub
    Public Sub MnuGestioneSpazi_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuGestioneSpazi.Click
        ' This is the same athlete form that MnuIscrizioni_Click opens with False. The Boolean
        ' chooses which mode of the form is used.
        Dim f As New frmAtleti(True)
        f.ShowDialog()
    End Sub
    ''' <summary>
    ''' Walks the setup stages in order. Each stage before AtletiInseriti gets a message naming the
    ''' missing step. AtletiInseriti builds the grids at once. Griglie asks for confirmation before
    ''' rebuilding them. Stages after Griglie are refused.
    ''' </summary>
    Public Sub MnuGriglie_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuGriglie.Click
        Dim i As Short
        Select Case Gara.StatoGara
            Case TypeStatoGara.FileNonAperto
                MsgBox(LM.T("Nessun file aperto. Selezionare 'Nuovo' o 'Apri' dal menù File."), MsgBoxStyle.Exclamation, "Obterex")
            Case TypeStatoGara.FileNuovo
                MsgBox(LM.T("Impossibile preparare griglie mancano i percorsi."), MsgBoxStyle.Exclamation, "Obterex")
            Case TypeStatoGara.PercorsiInseriti
                MsgBox(LM.T("Impossibile preparare griglie mancano le categorie."), MsgBoxStyle.Exclamation, "Obterex")
            Case TypeStatoGara.CategorieInserite
                MsgBox(LM.T("Impossibile preparare griglie manca l'inserimento concorrenti."), MsgBoxStyle.Exclamation, "Obterex")
            Case TypeStatoGara.AtletiInseriti
                CreaGriglieSwitch()
            Case TypeStatoGara.Griglie
                ' i holds the MsgBoxResult as a Short, so it is compared with MsgBoxResult.Yes.
                i = MsgBox(LM.T("Griglie già create, continuare?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, LM.T("Crea Griglie"))
                If i = MsgBoxResult.Yes Then CreaGriglieSwitch()
            Case Else
                ' The extra test matters because Case Else catches every value not listed above.
                ' Only values above Griglie get the message; any other value ends silently.
                If Gara.StatoGara > TypeStatoGara.Griglie Then MsgBox(LM.T("Impossibile preparare griglie pre-gara già chiuso."), MsgBoxStyle.Exclamation, "Obterex")
        End Select
    End Sub

    ''' <summary>
    ''' Runs the checks in order and stops at the first one that fails: routes per category,
    ''' category matching, then each athlete's category. Multi-route races then check route
    ''' assignment. Only after all of that does it branch on the grid type.
    ''' </summary>
    Private Sub CreaGriglieSwitch()
        Dim i As Short
        Dim str As String

        If Not Helpers.Instance.ControlloPercorsiCategoria Then Exit Sub
        If Not Helpers.Instance.ControlloAbbinamentoCategorie() Then Exit Sub
        If Not Helpers.Instance.ControlloCategoriaAtleta() Then
            str = LM.T("Alcuni atleti non hanno una categoria valida. Verificare le categorie dall'elenco concorrenti.")
            MessageBox.Show(str, LM.T("Griglie"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        ' For multi-route races with an invalid route assignment, OK reassigns every route
        ' automatically and overwrites manual choices. Cancel abandons grid creation so the user
        ' can assign routes by hand.
        If Gara.MultiPercorso Then
            If Not AssegnaPercorsi.Instance.ControlloPercorsi() Then
                str = LM.T("Alcuni atleti non hanno un percorso valido assegnato.") & vbNewLine & LM.T("Premere 'Ok' per effettuare l'assegnamento automatico dei percorsi (Tutte le assegnazioni manuali verranno sovrascritte)." & vbNewLine & "Per effettuare l'assegnamento manuale dall'elenco atleti premere 'Annulla'.")
                If MessageBox.Show(str, LM.T("Riassegnazione Percorsi"), MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                    AssegnaPercorsi.Instance.RiassegnaPercorsi()
                Else
                    Exit Sub
                End If
            End If
        End If

        ' Nessuna builds empty grids with every start time at 0:00:00, but only after
        ' confirmation. Lancio opens FrmGriglieScore. Every other GrigliaType opens the wizard.
        Select Case Gara.TipoGriglia
            Case GrigliaType.Nessuna
                i = MsgBox(LM.T("E' stata scelta la modalità 'manuale' il tempo di partenza per tutti sarà '0:00:00', Continuare?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, LM.T("Crea Griglie"))
                If i = MsgBoxResult.Yes Then Gara.CreaGriglieVuote()
            Case GrigliaType.Lancio
                Dim FrmGriScore As New FrmGriglieScore
                FrmGriScore.ShowDialog()
            Case Else
                Dim FrmGrigWizard As New FrmGriglieWizard
                FrmGrigWizard.ShowDialog()
                ' MostraModAvanzata is read after the wizard has closed. The advanced grid form
                ' opens only if the wizard set it.
                If FrmGrigWizard.MostraModAvanzata Then
                    Dim f As New FrmGriglie
                    f.ShowDialog()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Any failure to open the help file, such as a missing FileGuida, ends in the same generic
    ''' message.
    ''' </summary>
    Public Sub MnuGuida_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuGuida.Click, MnuMDHelpGuida.Click
        On Error GoTo Err_Renamed
        Help.ShowHelp(Me, FileGuida)
        Exit Sub
Err_Renamed:
        MsgBox(LM.T("Errore nella visualizzazione della guida"), MsgBoxStyle.Critical, "Obterex")
    End Sub
    Public Sub MnuHelpAttivazione_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuHelpAttivazione.Click, MnuMDHelpAttivazione.Click
        Dim FrmAttiva As New FrmAttivazione
        FrmAttiva.ShowDialog()
        'Mostra nuovamente il menù se togliessi l'attivazione del software
        AbilitazioniMenu()
    End Sub
    Public Sub MnuImportaCronoAuto_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuImportaCronoAuto.Click
        Dim f As New FrmCrono()
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens an .oc2 file and hands its path to FrmCrono. MnuImportaCronoAuto_Click opens the same
    ''' form with no file.
    ''' </summary>
    Public Sub MnuImportaCronoFile_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuImportaCronoFile.Click
        Dim i As New OpenFileDialog

        i.Filter = LM.T("Obterex Crono (*.oc2)|*.oc2")
        i.ShowReadOnly = False
        i.FileName = ""
        If i.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        Dim f As New FrmCrono(i.FileName)
        f.ShowDialog()
    End Sub

    Public Sub MnuImportaObterexCalleRoImposta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuImportaObterexCalleRoImposta.Click
        Dim f As New FrmImpostaFileSportIdent
        f.ShowDialog()
    End Sub
    Public Sub MnuImportaOrigare_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuImportaOrigare.Click
        Dim f As New FrmImportaOrigare
        f.ShowDialog()
    End Sub
    Public Sub MnuIscrizioni_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuIscrizioni.Click
        If MyEngine.Instance.Opzioni.MostraAvvertimenti Then
        End If
        Dim f As New frmAtleti(False)
        f.ShowDialog()
    End Sub
    Public Sub MnuModificaGara_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuModificaGara.Click
        If Gara.StatoGara < TypeStatoGara.FileNuovo Then
            MsgBox(LM.T("Nessun file aperto. Selezionare 'Nuovo' o 'Apri' dal menù File"), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If
        Dim f As New FrmModificaGara(MyEngine.Instance.Progetto)
        f.ShowDialog()
        'Mostra nuovamente il menù se togliessi l'attivazione del software
        AbilitazioniMenu()
    End Sub

    ''' <summary>
    ''' A False result and an exception show the same message with error number 37, which points the
    ''' user to running as administrator.
    ''' </summary>
    Public Sub MnuOpzioniAssociazioneFile_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuOpzioniAssociazioneFile.Click
        Try
            If Estensione.Associate(".og4", "Obterex File") Then
                MsgBox(LM.T("Associazione File effettuata."), MsgBoxStyle.Information, "Obterex")
            Else
                MsgBox(LM.T("Errore nell'associazione file. Eseguire il programma in modalità amministratore."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 37))
            End If
        Catch
            MsgBox(LM.T("Errore nell'associazione file. Eseguire il programma in modalità amministratore."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 37))
        End Try
    End Sub
    ''' <summary>
    ''' Needs at least the FileNuovo stage, which means some file must be open.
    ''' </summary>
    Public Sub MnuOpzioniBunner_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuOpzioniBunner.Click, mnuMDOpzioniImmagini.Click
        If Gara.StatoGara < TypeStatoGara.FileNuovo Then
            MsgBox(LM.T("Nessun file aperto. Selezionare 'Nuovo' o 'Apri' dal menù File"), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If
        Dim fbuner As New FrmBunner
        fbuner.ShowDialog()
    End Sub
    Public Sub MnuOpzioniCerca_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuOpzioniCerca.Click
        Dim f As FrmCercaFiltro = FrmCercaFiltro.CreateForm(Gara, True)
        f.ShowDialog()
    End Sub

    ''' <summary>
    ''' After the settings dialog closes, the autosave timer is set up again from the options, with
    ''' its interval in milliseconds. Changed settings therefore take effect straight away.
    ''' </summary>
    Public Sub MnuOpzionImpostazioni_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles mnuMDOpzioniImpostazioni.Click, mnuOpzioniImpostazioni.Click
        Dim f As New FrmImpostazioni
        f.ShowDialog()
        TimerSave.Enabled = MyEngine.Instance.Opzioni.SalvataggioTimer
        TimerSave.Interval = MyEngine.Instance.Opzioni.GetTempoSalvataggioMS
    End Sub

    ''' <summary>
    ''' Elenchi.UsaDatabase decides which club-list form is used: the database-backed one or the
    ''' plain one.
    ''' </summary>
    Public Sub MnuOpzioniSocieta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuOpzioniSocieta.Click, MnuMDElencoSocieta.Click
        If Elenchi.Instance.UsaDatabase Then
            Dim f As New FrmElencoSocietaEx
            f.ShowDialog()
        Else
            Dim f As New FrmElencoSocieta
            f.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Changing the race stage is allowed only once the grids exist.
    ''' </summary>
    Public Sub MnuOpzioniStatoGara_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuOpzioniStatoGara.Click
        If Gara.StatoGara >= TypeStatoGara.Griglie Then
            Dim f As New FrmOpzioni
            f.ShowDialog()
        Else
            MsgBox(LM.T("Impossibile modificare lo stato gara griglie non ancora create."), MsgBoxStyle.Exclamation, "Obterex")
        End If
    End Sub
    Public Sub MnuOpzioniTempoPartenza_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuOpzioniTempoPartenza.Click
        Dim f As New FrmTempoPartenza
        f.ShowDialog()
    End Sub
#End Region

    ''' <summary>
    ''' Deletes unused free slots. It asks once for confirmation, then scans the athletes for a
    ''' vacant slot whose Situazione is set; finding one triggers a second question. Answering No to
    ''' either question leaves the data untouched. Otherwise CancellaVacanti runs and the file is
    ''' marked as changed.
    ''' </summary>
    Private Sub MnuEliminaSpaziLiberi_Click(sender As Object, e As EventArgs) Handles MnuEliminaSpaziLiberi.Click
        Dim i As MsgBoxResult

        i = MsgBox(LM.T("Tutti gli Spazi Liberi non utilizzati verranno cancellati. Continuare?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, LM.T("Elimina Spazi Liberi"))
        If i = MsgBoxResult.No Then Exit Sub
        For Each atl As DatiAtleta In Gara.Atleti.Values
            If atl.Vacante AndAlso atl.Situazione Then
                i = MsgBox(LM.T("Ci sono Spazi Liberi con stato gara diverso da IP, continuare con la cancellazione?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, LM.T("Elimina Spazi Liberi"))
                If i = MsgBoxResult.No Then Exit Sub
                ' Exit For makes sure the second question is asked at most once, however many such
                ' slots exist.
                Exit For
            End If
        Next

        Gara.CancellaVacanti()

        ModificaFile()

    End Sub

#Region "Menu Pre Gara"
    ''' <summary>
    ''' Starts the race. In order, it may delete free slots, may save the grid start times, and may
    ''' remind the user about autosave. It then sets the Partenza stage, marks the file as changed
    ''' and writes a backup tagged with that stage.
    ''' </summary>
    Public Sub MnuPartenza_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuPartenza.Click
        If MyEngine.Instance.Opzioni.EliminaVacantiPartenza Then
            ' Answering No here cancels the whole start, not just the deletion.
            If MsgBox(LM.T("Se si da la Partenza gli Spazi Liberi non utilizzati verranno cancellati. Continuare?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, LM.T("Partenza")) = MsgBoxResult.No Then Exit Sub
            Gara.CancellaVacanti()
        End If

        ' Sportident start times would overwrite grid times. So when the start comes from
        ' Sportident (either variant), the grid type is Griglia, and no copy exists yet, the user
        ' is offered a copy. Declining does not stop the start.
        If (Gara.TipoTempoPartenza = TypePartenza.Sportident OrElse Gara.TipoTempoPartenza = TypePartenza.SportidentGriglia) AndAlso _
            Gara.TipoGriglia = GrigliaType.Griglia AndAlso Not Gara.GrigliaSalvata Then
            If MsgBox(LM.T("Il tempo di griglia verrà sovrascritto dal tempo di partenza sportident.") &
                        vbNewLine & vbNewLine &
                        LM.T("E' possibile salvare il tempo di partenza per poter ristampare la griglia originale. Salvare ora?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Partenza") = MsgBoxResult.Yes Then
                ' Each athlete's current TempoPartenza is copied into TempoPartenzaGriglia.
                ' Setting GrigliaSalvata stops the question from appearing again on a later start.
                For Each atl As DatiAtleta In Gara.Atleti.Values
                    atl.TempoPartenzaGriglia = atl.TempoPartenza
                Next
                Gara.GrigliaSalvata = True
            End If
        End If

        If MyEngine.Instance.Opzioni.MostraMessaggioSalvataggioAuto Then
            ' The reminder appears only when automatic saving is off and Sistema is above 0.
            ' Ticking "don't show" turns the option off for the future.
            If Not MyEngine.Instance.Opzioni.SalvataggioAutomatico AndAlso Gara.Sistema > 0 Then
                Dim fmsg As New FrmCheckMsgBox("In fase gara abilitare il salvataggio automatico per la sincronizzazione con il programma di scarico.")
                fmsg.ShowDialog()
                If fmsg.NonMostrare Then MyEngine.Instance.Opzioni.MostraMessaggioSalvataggioAuto = False
            End If
        End If

        ' The stage changes only after every prompt has passed. ModificaFile and the backup then
        ' record the race already in Partenza.
        Gara.StatoGara = TypeStatoGara.Partenza

        ModificaFile()
        SalvaBackupStato(TypeStatoGara.Partenza)
    End Sub
    Public Sub MnuPreGaraImporta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuPreGaraImporta.Click, mnuImportaIscrizioniDaExcel.Click
        Dim i As New FrmImportaIscrizioni
        i.ShowDialog()
    End Sub
    Public Sub MnuPreGaraIscrizioniSocieta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuPreGaraIscrizioniSocieta.Click
        Dim f As New frmIscrizioniSocieta
        f.ShowDialog()
    End Sub
    Public Sub MnuPreGaraPunteggio_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuPreGaraPunteggio.Click
        Dim f As New frmPunteggi
        f.ShowDialog()
    End Sub
    Public Sub MnuPreGaraSequenzaPunti_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuPreGaraSequenzaPunti.Click
        ' Trail races have their own control-sequence form. Every other TypeGara uses
        ' FrmPuntiExtended.
        If Gara.TipoGara = TypeGara.Trail Then
            Dim f As New FrmPuntiTrail
            f.ShowDialog()
        Else
            Dim f As New FrmPuntiExtended
            f.ShowDialog()
        End If
    End Sub

    Public Sub MnuQuoteNoleggio_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuQuoteNoleggio.Click
        Dim f As New FrmNoleggio
        f.ShowDialog()

    End Sub

#End Region

#Region "Menu stampe"
    Public Sub MnuStampaStatistiche_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuStampaStatistiche.Click
        ' Statistics need at least the AtletiInseriti stage, one step before the grid check used
        ' by the other prints.
        If Gara.StatoGara < TypeStatoGara.AtletiInseriti Then
            MsgBox(LM.T("Impossibile stampare, griglie non ancora create."), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If
        StampaStatistiche()
    End Sub

    Public Sub MnuStampeBusteSocieta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuStampeBusteSocieta.Click
        Dim f As New frmStampaBuste(False)
        f.ShowDialog()
    End Sub

    Public Sub MnuStampeCartellino_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuStampeCartellino.Click
        Dim f As FrmCartellino
        ' SincronizzaFile runs before the stage check, so the file is synchronised even when
        ' printing is then refused.
        If Not SincronizzaFile() Then Exit Sub
        If Gara.StatoGara < TypeStatoGara.Griglie Then
            MsgBox(LM.T("Impossibile stampare, griglie non ancora create."), MsgBoxStyle.Exclamation, "Obterex")
            Exit Sub
        End If
        f = New FrmCartellino
        f.ShowDialog()
    End Sub
    Public Sub MnuStampeClassifichePodio_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuStampeClassifichePodio.Click
        ' In a pursuit race, Yes prints the pursuit ranking and ends the command. No falls back to
        ' the normal podium printout.
        If Gara.Pursuit Then
            If MessageBox.Show(LM.T("Stampare classifica pursuit?"), LM.T("Gara pursuit"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                StampePdf.Instance.StampaClassificaPursuit(True, Nothing, True)
                Exit Sub
            End If
        End If

        StampaPodi()

    End Sub

    Public Sub MnuStampeClassificheSeleziona_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuStampeClassificheSeleziona.Click

        Dim f As New FrmSelCategorie
        ' Cancelling the selection dialog, or closing it with no category chosen, prints nothing.
        If f.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
        If f.Categoria Is Nothing Then Exit Sub

        If Gara.Pursuit Then
            If MessageBox.Show(LM.T("Stampare classifica pursuit?"), LM.T("Gara pursuit"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ' The pursuit ranking is limited to the chosen category, matching the normal final
                ' ranking printed below.
                StampePdf.Instance.StampaClassificaPursuit(False, f.Categoria, False)
                Exit Sub
            End If
        End If

        StampaPDF(PDF.TipoStampaPDF.ClassificaFinale, f.Categoria, Nothing, True, False)

    End Sub

    Public Sub MnuStampeClassificheSocieta_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuStampeClassificheSocieta.Click
        StampaPDF(PDF.TipoStampaPDF.ClassificaSocieta, Nothing, Nothing, True, False)
    End Sub

    Public Sub MnuStampeClassificheTutte_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuStampeClassificheTutte.Click
        ' Passing Nothing as the category prints every category, both for the pursuit ranking and
        ' for the normal final ranking.
        If Gara.Pursuit Then
            If MessageBox.Show(LM.T("Stampare classifica pursuit?"), LM.T("Gara pursuit"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                StampePdf.Instance.StampaClassificaPursuit(True, Nothing, False)
                Exit Sub
            End If
        End If

        StampaPDF(PDF.TipoStampaPDF.ClassificaFinale, Nothing, Nothing, True, False)
    End Sub

    Public Sub MnuStampeCronologico_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuStampeCronologico.Click
        ' The file is synchronised before the form opens, and a failed synchronisation cancels the
        ' print.
        If Not SincronizzaFile() Then Exit Sub
        Dim f As New FrmStampaCronologico
        f.ShowDialog()
    End Sub
    Public Sub MnuStampeEtichette_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles MnuStampeEtichette.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim f As New FrmEtichette
        f.ShowDialog()
    End Sub

#End Region

End Class
