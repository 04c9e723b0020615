' Handles the main form's life cycle and its File, Help and station menus. Load sets up languages,
' settings, ports, printers and reader event handlers, then puts the form in the
' ReaderStato.FileNonAperto state. The file commands create or open a reader file into FileGara,
' and Connetti loads the race data and then connects the reader chosen by FileGara.Sistema, with
' ConnettiSI and ConnettiSFR moving Stato to Connesso on success. AbilitaMenu is where Stato
' becomes enabled and visible menu items, toolbar buttons and logos, and each state change shown
' here is followed by a call to it. Closing asks about unsent web results and an open connection,
' shuts the reader down, and writes the settings to the same XML file Load reads.
Imports System.Xml
Imports System.IO

Imports Evnovo
Imports Obterex.Engine.Enums

Partial Friend Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Current race from the engine singleton. It is Nothing when no race is loaded, which the
    ''' properties below check before reading from it.
    ''' </summary>
    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Full path of the settings XML inside CartellaDati. Load opens this file and FormClosing
    ''' writes back to the same name.
    ''' </summary>
    Public ReadOnly Property FileOpzioni() As String
        Get
            Return System.IO.Path.Combine(CartellaDati, "setting300.xml")
        End Get
    End Property


    ''' <summary>
    ''' Returns False when no race is loaded; otherwise it passes the race's own flag straight
    ''' through.
    ''' </summary>
    Public ReadOnly Property ValidaLanterneMancanti() As String
        Get
            If Gara Is Nothing Then
                Return False
            End If
            Return Gara.ValidaLanterneMancanti
        End Get
    End Property


    ''' <summary>
    ''' Same pattern as ValidaLanterneMancanti, for the race's finish time check.
    ''' </summary>
    Public ReadOnly Property ControlloFinish() As String
        Get
            If Gara Is Nothing Then
                Return False
            End If
            Return Gara.ControlloTempoFinish
        End Get
    End Property


    ''' <summary>
    ''' Per-user folder under the roaming application data path. It is created on every read if it
    ''' is missing, so callers can write into the returned path straight away.
    ''' </summary>
    Public ReadOnly Property CartellaDati As String
        Get
            Dim sCartella As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)
            sCartella = System.IO.Path.Combine(sCartella, "Evnovo\Reader4")
            If Not System.IO.Directory.Exists(sCartella) Then
                System.IO.Directory.CreateDirectory(sCartella)
            End If
            Return sCartella
        End Get
    End Property

    ''' <summary>
    ''' Makes sure both Bak4 and its All subfolder exist under CartellaDati, but returns only the
    ''' Bak4 path, so callers that need All must combine it themselves.
    ''' </summary>
    Public ReadOnly Property CartellaBackup As String
        Get
            Dim sCartella As String = CartellaDati
            sCartella = System.IO.Path.Combine(sCartella, "Bak4")
            If Not System.IO.Directory.Exists(sCartella) Then
                System.IO.Directory.CreateDirectory(sCartella)
            End If
            Dim sAll As String = System.IO.Path.Combine(sCartella, "All")
            If Not System.IO.Directory.Exists(sAll) Then
                System.IO.Directory.CreateDirectory(sAll)
            End If
            Return sCartella
        End Get
    End Property

    ''' <summary>
    ''' Languages first, so the licence message and the menus are translated; the settings before
    ''' what reads them (time separators, port names, web server); the licence before the menus
    ''' are set for the state with no file open.
    ''' </summary>
    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The notes print to PDF (ExpPDF); PDFsharp finds no fonts here by itself.
        Obterex.Prints.PdfFontResolver.Install()
        Obterex.Langs.LangConfig.Instance.Load()
        ' The language configuration is written back only when Update returns True.
        If Obterex.Langs.LangConfig.Instance.Update() Then Obterex.Langs.LangConfig.Instance.Save()
        CaricaDizionario()

        ApriFileImpostazioniXML(FileOpzioni)
        ' The SportIdent module takes Impostazioni, so it is initialised right after the settings
        ' file has been opened and not before.
        SportIdent.InitModule(Impostazioni)
        CaricaChiave()

        ' Port list, baud rates and printers are loaded before the first AbilitaMenu call, which
        ' enables or disables the controls that show them.
        CaricaPorte()
        CaricaBaudRate()
        ForzaCaricamentoStampanti()

        ' Created once per run from the settings' server and blocking flag. FormClosing reads its
        ' Queue to warn about results that were never sent.
        WebResults = New Obterex.Net.CalleroResults(Impostazioni.WebServer, 5, Impostazioni.BloccaInvioDatiServer)
        AddHandler WebResults.ErrorServer, AddressOf ErrorServer
        ' Card events from these two readers are wired here once, for the whole life of the form,
        ' rather than on each connection.
        AddHandler LJReader.CardReadedEvent, AddressOf LeggiCardLJ
        AddHandler OTSReader.OnCardIn, AddressOf LeggiCardOTS

        ' The no-file branch of AbilitaMenu reads nothing from FileGara, so it can run before any
        ' reader file exists.
        Stato = ReaderStato.FileNonAperto
        AbilitaMenu()
        CambiaStato(StatoMessaggio.Nessuno)
        LM.Translate(Me)
    End Sub

    Private Sub FrmMain_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Leave
    End Sub

    ''' <summary>
    ''' Enumerates the installed printers and discards the list. Any exception is swallowed, so a
    ''' printing problem cannot stop the form from loading.
    ''' </summary>
    Private Sub ForzaCaricamentoStampanti()
        Try
            For Each s As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
            Next
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The checks run in order and either can cancel the close: first results still queued for the
    ''' web server, then an open connection. A cancelled close exits before the lock is removed and
    ''' before settings are saved.
    ''' </summary>
    Private Sub FrmMain_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If Not (WebResults Is Nothing) AndAlso WebResults.Queue > 0 Then
            If MessageBox.Show(LM.T("Alcuni tempi non sono stati inviati tramite webserver, chiudendo i tempi dovranno essere caricati in Obterex tramite il file osc.") & vbNewLine & vbNewLine & LM.T("Chiudere lo stesso?"), LM.T("Chiudi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                eventArgs.Cancel = True
                Exit Sub
            End If
        End If


        ' The reader is shut down only while connected. The SportIdent, SFR and Learnjoy closes
        ' ignore their errors, so the form can still close if the hardware is gone.
        If Stato = ReaderStato.Connesso Then
            If MessageBox.Show(LM.T("La connesione risulta ancora aperta, chiudere lo stesso?"), LM.T("Chiudi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                eventArgs.Cancel = True
                Exit Sub
            End If

            ' For CALLERO, the message dialog and the switch-off are each controlled by their own
            ' setting.
            If FileGara.Sistema = TypeSistemaReader.SportIdent Then
                ' The dialog and the switch-off are independent, so either one can run without the
                ' other.
                If Impostazioni.MostraMessaggioStazione Then
                    Dim frm As New frmSpegni
                    frm.ShowDialog()

                End If

                If Impostazioni.SpegniStazione Then
                    Try
                        SiComm.SetSiS_OFF()
                    Catch ex As Exception
                    End Try
                End If

            End If

            If FileGara.Sistema = TypeSistemaReader.SFR Then
                Try
                    Dim a As Integer = SFRReader.Close
                Catch ex As Exception
                End Try

            End If

            If FileGara.Sistema = TypeSistemaReader.Learnjoy Then
                Try
                    LJReader.Close()
                Catch ex As Exception
                End Try

            End If

            ' No error handling wraps this close, so an exception here ends the handler before
            ' RemoveLock and the settings save.
            If FileGara.Sistema = TypeSistemaReader.ObterexTS Then
                OTSReader.Close()
            End If
        End If

        ' Reached on every close that was not cancelled, whether connected or not, after any
        ' reader has been shut down.
        RemoveLock(CurrentFile)
        Dim sImpostazioni As String
        ' Same path as FileOpzioni, built again here.
        sImpostazioni = System.IO.Path.Combine(CartellaDati, "setting300.xml")
        SalvaImpostazioniFileXML(sImpostazioni)
    End Sub

    ''' <summary>
    ''' The close can no longer be cancelled at this point, so only Yes or No is offered.
    ''' </summary>
    Private Sub FrmMain_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        NotifyIcon.Visible = False
        Dim risposta As Short = MsgBoxResult.No
        ' And does not short-circuit, so both sides are evaluated. A prompt needs unsaved changes
        ' and a Stato other than the enum's zero value.
        If blnFileModificato And (Stato <> 0) Then
            risposta = MsgBox(LM.T("Il file '{0}' è stato modificato. Salvare le modifiche?", Impostazioni.UltimoFile), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LM.T("Salvare?"))
        End If
        If risposta = MsgBoxResult.Yes Then
            ' Saving goes through the File > Save handler, which falls back to Save As when
            ' UltimoFile is empty.
            MnuFileSalva_Click(MnuFileSalva, New System.EventArgs())
        End If
    End Sub

    Public Sub MnuFileEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileEsci.Click
        Close()
    End Sub

    ''' <summary>
    ''' A new file starts with the save dialog, so it has a name before anything is built.
    ''' Cancelling clears UltimoFile, so a later Save goes through Save As.
    ''' </summary>
    Public Sub MnuFileNuovo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileNuovo.Click
        Dim dlgSalva As New SaveFileDialog
        dlgSalva.Filter = LM.T("File Obterex Reader (*.ord)|*.ord")
        dlgSalva.OverwritePrompt = True
        If dlgSalva.ShowDialog() <> DialogResult.OK Then

            Impostazioni.UltimoFile = ""
            Exit Sub
        End If
        Impostazioni.UltimoFile = dlgSalva.FileName
        ' From here on any runtime error jumps to ErrHandler, whether it comes from resetting, the
        ' settings dialog or the write. In every case the user sees only the generic save error.
        On Error GoTo ErrHandler
        Me.Text = LM.T("Obterex Reader") + " - " + dlgSalva.FileName
        ' Nuovo runs first, then a fresh FileReader replaces FileGara. The settings dialog edits
        ' this new object before it is written to UltimoFile.
        Nuovo()
        FileGara = New Obterex.Engine.Dati.FileReader
        Dim frm As New FrmImpostazioni
        frm.ShowDialog()
        SalvaFileXML(Impostazioni.UltimoFile)
        Log.Text = ""

        ' A project still open in the engine from the previous file is closed, so race data from
        ' it is not kept alongside the new file.
        If MyEngine.Instance.ProgettoAperto Then
            MyEngine.Instance.ChiudiProgetto()
        End If

        CambiaStato(FrmMain.StatoMessaggio.Nessuno, "")


        ' Ports and toolbar port data are reloaded after the settings dialog, as
        ' MnuModficaConfig_Click also does.
        CaricaPorte()
        CaricaDatiPortaTB()



        Exit Sub
ErrHandler:
        Dim Errore As Short = MsgBox(LM.T("Errore salvataggio."), MsgBoxStyle.Critical, "Obterex Reader")
    End Sub

    ''' <summary>
    ''' Saves in place when a file name is known; with an empty UltimoFile it runs Save As instead.
    ''' </summary>
    Public Sub MnuFileSalva_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileSalva.Click
        If Impostazioni.UltimoFile = "" Then
            MnuFileSalvaCome_Click(MnuFileSalvaCome, New System.EventArgs())
        Else
            SalvaFileXML(Impostazioni.UltimoFile)
        End If
    End Sub

    ''' <summary>
    ''' Cancelling clears UltimoFile, so the form has no current file name until one is chosen
    ''' again. On OK the file is written first and the title updated afterwards.
    ''' </summary>
    Public Sub MnuFileSalvaCome_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileSalvaCome.Click
        Dim ComDlg As New SaveFileDialog
        ComDlg.Filter = LM.T("File Obterex Reader (*.ord)|*.ord")
        ComDlg.OverwritePrompt = True
        If ComDlg.ShowDialog() <> DialogResult.OK Then
            Impostazioni.UltimoFile = ""
            Exit Sub
        End If
        Impostazioni.UltimoFile = ComDlg.FileName
        SalvaFileXML(Impostazioni.UltimoFile)
        Text = LM.T("Obterex Reader") & " - " & ComDlg.FileName
    End Sub

    ''' <summary>
    ''' Writes the log box content as RTF. A write error shows the generic save error rather than
    ''' the exception.
    ''' </summary>
    Public Sub MnuFileSalvaLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileSalvaLog.Click
        Dim ComDlg As New SaveFileDialog
        ComDlg.Filter = LM.T("File rtf (*.rtf)|*.rtf")
        ComDlg.OverwritePrompt = True
        If ComDlg.ShowDialog() <> DialogResult.OK Then
            Exit Sub
        End If

        On Error GoTo ErrHandler
        Log.SaveFile(ComDlg.FileName, RichTextBoxStreamType.RichText)

        Exit Sub
ErrHandler:
        Dim Errore As Short = MsgBox(LM.T("Errore salvataggio."), MsgBoxStyle.Critical, "Obterex Reader")
    End Sub

    Public Sub MnuHelpAttivazione_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuHelpAttivazione.Click
        Dim frm As New FrmAttivazione
        frm.ShowDialog()

    End Sub
    ''' <summary>
    ''' The help file is passed by relative name. Any error while opening it shows a message
    ''' instead.
    ''' </summary>
    Public Sub MnuHelpGuida_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuHelpGuida.Click
        On Error GoTo ErrHandler
        Help.ShowHelp(Me, "Obterex.chm")
        Exit Sub
ErrHandler:
        Dim Errore As Short = MsgBox(LM.T("Errore nella visualizzazione della guida"), MsgBoxStyle.Critical, LM.T("Obterex Reader"))
    End Sub

    Public Sub MnuHelpInformazioni_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuHelpInformazioni.Click
        Dim frm As New frmAbout
        frm.ShowDialog()
    End Sub

    Public Sub MnuFileApri_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuFileApri.Click
        ' Starts as No, so with no unsaved changes the open dialog is shown directly.
        Dim risposta As Short = MsgBoxResult.No
        If blnFileModificato And (Stato <> 0) Then
            ' OkCancel and AbortRetryIgnore combine as 1 Or 2 = 3, the YesNoCancel style. Yes
            ' saves and then carries on as No. Cancel leaves a value that matches neither test
            ' below, so nothing is opened.
            risposta = MsgBox(LM.T("Il File '{0}' è stato modificato. Salvare le modifiche?", Impostazioni.UltimoFile), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, LM.T("Salvare?"))
        End If
        If risposta = MsgBoxResult.Yes Then
            SalvaFileXML(Impostazioni.UltimoFile)
            risposta = MsgBoxResult.No
        End If
        If risposta = MsgBoxResult.No Then
            Dim ComDlg As New OpenFileDialog
            ComDlg.Filter = LM.T("File Obterex Reader (*.ord)|*.ord")
            ComDlg.ShowReadOnly = False
            If ComDlg.ShowDialog <> DialogResult.OK Then Exit Sub
            ' Set before the extension check. For a converted file it is replaced below by the new
            ' .ord name.
            Impostazioni.UltimoFile = ComDlg.FileName

            'CHECK FORMATO CALLERO
            Select Case System.IO.Path.GetExtension(ComDlg.FileName).ToLowerInvariant
                ' A CalleRo file is converted into a new .ord file chosen by the user. UltimoFile
                ' then points to the converted file, which is the one opened below. Cancelling
                ' either question or the save dialog stops here.
                Case ".osc"
                    If MessageBox.Show(LM.T("Il file CalleRo selezionato verrà convertito nel nuovo formato Reader. Continuare?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
                    Dim fComDilg As New SaveFileDialog
                    fComDilg.Filter = LM.T("File Obterex Reader (*.ord)|*.ord")
                    If fComDilg.ShowDialog <> DialogResult.OK Then Exit Sub

                    Dim fCallero As New Engine.Dati.FileReader
                    fCallero.ApriCallero(ComDlg.FileName)
                    fCallero.SalvaFile(fComDilg.FileName)
                    Impostazioni.UltimoFile = fComDilg.FileName

            End Select

            ' Any other extension is opened as chosen; for .osc this opens the converted .ord
            ' file.
            ApriFileXML(Impostazioni.UltimoFile)
        End If
    End Sub
    ''' <summary>
    ''' Each branch sets only its own list of items, so an item a branch leaves out keeps whatever
    ''' the previous state gave it. For example, mnuModificaPercorso is set only in the Connesso
    ''' branch.
    ''' </summary>
    Public Sub AbilitaMenu()
        Select Case Stato
            Case ReaderStato.FileNonAperto
                sbStatusBar.Items(SB_MESSAGE).Text = LM.T("Nessuna Configurazione Selezionata.")
                sbStatusBar.Items(SB_PORT).Text = ""
                sbStatusBar.Items(SB_BAUD_RATE).Text = ""
                sbStatusBar.Items(SB_MISSING).Text = "     "
                MnuStazione.Enabled = False
                MnuFileNuovo.Enabled = True
                MnuFileApri.Enabled = True
                MnuFileSalva.Enabled = False
                MnuFileSalvaCome.Enabled = False
                MnuModifica.Enabled = False
                MnuGara.Enabled = False
                mnuStampa.Enabled = False
                mnuRecuperoBackup.Enabled = True

                tbConnetti.Enabled = False
                tbDisconnetti.Enabled = False
                tbSpegniStazione.Enabled = False
                tbModicaCallero.Enabled = False
                tbModificaCategoria.Enabled = False
                tbRicarica.Enabled = False

                tbConfig.Enabled = False
                tbCom.Enabled = False
                tbBaudRate.Enabled = False
                tbMonitor.Enabled = False

                picLogo.Visible = True
                picSFR.Visible = False
                SiComm.Visible = False
                picLJ.Visible = False
                UCSemaforo.Visible = False

                ' LastAtleta is cleared in both the no-file and file-open states, but is kept
                ' while connected.
                LastAtleta = Nothing

                mnuUtilitaControlloPunzonature.Enabled = False

            Case ReaderStato.FileAperto
                sbStatusBar.Items(SB_MESSAGE).Text = LM.T("Configurazione Selezionata.")
                sbStatusBar.Items(SB_PORT).Text = ""
                sbStatusBar.Items(SB_BAUD_RATE).Text = ""
                sbStatusBar.Items(SB_MISSING).Text = "     "


                MnuFileNuovo.Enabled = True
                MnuFileApri.Enabled = True
                MnuStazione.Enabled = True
                MnuStazioneConnetti.Enabled = True
                MnuStazioneChiudi.Enabled = False
                MnuStazioneSpegni.Enabled = False
                MnuStazioneReset.Enabled = False
                mnuRicaricaCardSFR.Visible = False
                ' Save is only ever enabled here, never disabled, so with no changes it keeps its
                ' previous state.
                If blnFileModificato Then MnuFileSalva.Enabled = True
                MnuFileSalvaCome.Enabled = True
                MnuModifica.Enabled = True
                ' These CType casts throw InvalidCastException unless FileGara is a FileCallero or
                ' derives from it, and that applies to every cast in the FileAperto and Connesso
                ' branches.
                MnuGara.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex

                mnuStampa.Enabled = True
                MnuStampaClassifiche.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex
                mnuStampaClassificheCategoria.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex
                mnuStampaClassifichePodio.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex

                ' The ranking print items are visible only with the Extreme or Insider module.
                ' Their enabled state depends on UsaFileObterex instead.
                Dim blnHasExtreme As Boolean = ModuloExtreme OrElse ModuloInsider
                mnuStampaSeparator.Visible = blnHasExtreme
                MnuStampaClassifiche.Visible = blnHasExtreme
                mnuStampaClassificheCategoria.Visible = blnHasExtreme
                mnuStampaClassifichePodio.Visible = blnHasExtreme

                mnuRecuperoBackup.Enabled = True
                tbConnetti.Enabled = True
                tbDisconnetti.Enabled = False
                tbSpegniStazione.Enabled = False
                tbModicaCallero.Enabled = False
                tbModificaCategoria.Enabled = False
                tbRicarica.Enabled = False

                tbConfig.Enabled = True
                tbMonitor.Enabled = True



                ' Port and baud rate toggles by system: CALLERO enables both, SFR enables neither,
                ' and every other system enables only the port.
                If FileGara.Sistema = TypeSistemaReader.SportIdent Then
                    tbCom.Enabled = True
                    tbBaudRate.Enabled = True
                Else
                    If FileGara.Sistema = TypeSistemaReader.SFR Then
                        tbCom.Enabled = False
                        tbBaudRate.Enabled = False
                    Else
                        tbCom.Enabled = True
                        tbBaudRate.Enabled = False
                    End If
                End If

                ' AbilitaLoghi reads FileGara.Sistema, so it is called only in the branches where
                ' a file is open.
                AbilitaLoghi()
                UCSemaforo.Visible = True

                ' The status images are set to StatoMessaggio.Errore while the reader is not yet
                ' connected.
                CambiaImmagini(StatoMessaggio.Errore)

                LastAtleta = Nothing
                mnuUtilitaControlloPunzonature.Enabled = False

            Case ReaderStato.Connesso
                sbStatusBar.Items(SB_MESSAGE).Text = LM.T("Connessione Aperta.")
                ' Port from the file and baud rate from the SportIdent module are shown only for
                ' that system. Other systems leave both fields blank.
                If FileGara.Sistema = TypeSistemaReader.SportIdent Then
                    sbStatusBar.Items(SB_PORT).Text = CType(FileGara, Engine.Dati.FileCallero).Port
                    sbStatusBar.Items(SB_BAUD_RATE).Text = SportIdent.strBautRate
                Else
                    sbStatusBar.Items(SB_PORT).Text = ""
                    sbStatusBar.Items(SB_BAUD_RATE).Text = ""
                End If

                ' New and Open are disabled while connected, along with configuration, port and
                ' baud rate below, so the reader file and its settings cannot be changed while a
                ' reader is open.
                MnuFileNuovo.Enabled = False
                MnuFileApri.Enabled = False
                MnuStazione.Enabled = True
                MnuStazioneConnetti.Enabled = False
                MnuStazioneChiudi.Enabled = True
                MnuStazioneSpegni.Enabled = True
                ' Spegni is always enabled when connected but is visible only for CALLERO.
                MnuStazioneSpegni.Visible = FileGara.Sistema = TypeSistemaReader.SportIdent
                MnuStazioneReset.Enabled = True
                mnuRicaricaCardSFR.Visible = FileGara.Sistema = TypeSistemaReader.SFR
                If blnFileModificato Then MnuFileSalva.Enabled = True
                MnuFileSalvaCome.Enabled = True
                ' General editing is off while connected. The editing toolbar buttons follow
                ' UsaFileObterex instead.
                MnuModifica.Enabled = False
                MnuGara.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex
                ' Parsed as (Not (Gara Is Nothing)) AndAlso MultiPercorso, so with no race loaded
                ' the item is disabled and MultiPercorso is never read.
                mnuModificaPercorso.Enabled = Not Gara Is Nothing AndAlso Gara.MultiPercorso
                mnuStampa.Enabled = True

                MnuStampaClassifiche.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex
                mnuStampaClassificheCategoria.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex
                mnuStampaClassifichePodio.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex

                Dim blnHasExtreme As Boolean = ModuloExtreme OrElse ModuloInsider
                mnuStampaSeparator.Visible = blnHasExtreme
                MnuStampaClassifiche.Visible = blnHasExtreme
                mnuStampaClassificheCategoria.Visible = blnHasExtreme
                mnuStampaClassifichePodio.Visible = blnHasExtreme

                ' Backup recovery is available only while no reader is connected.
                mnuRecuperoBackup.Enabled = False
                tbConnetti.Enabled = False
                tbDisconnetti.Enabled = True
                tbSpegniStazione.Enabled = (FileGara.Sistema = TypeSistemaReader.SportIdent)
                tbModicaCallero.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex
                tbModificaCategoria.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex
                tbRicarica.Enabled = CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex

                tbConfig.Enabled = False
                tbCom.Enabled = False
                tbBaudRate.Enabled = False
                tbMonitor.Enabled = True
                AbilitaLoghi()
                UCSemaforo.Visible = True

                ' The punch check utility is enabled in this state only.
                mnuUtilitaControlloPunzonature.Enabled = True

        End Select
    End Sub


    ''' <summary>
    ''' Hides all four logos and then shows the one for the current system. Any other Sistema value
    ''' leaves all of them hidden. picLogo serves as both the no-file logo and the ObterexTS logo.
    ''' </summary>
    Public Sub AbilitaLoghi()
        picLogo.Visible = False
        SiComm.Visible = False
        picSFR.Visible = False
        picLJ.Visible = False
        Select Case (FileGara.Sistema)
            Case TypeSistemaReader.SportIdent
                SiComm.Visible = True
            Case TypeSistemaReader.SFR
                picSFR.Visible = True
            Case TypeSistemaReader.Learnjoy
                picLJ.Visible = True
            Case TypeSistemaReader.ObterexTS
                picLogo.Visible = True
        End Select
    End Sub

    ''' <summary>
    ''' Shared by the menu item and the toolbar button. After the dialog, port data and menus are
    ''' rebuilt, because what they show comes from FileGara and the settings.
    ''' </summary>
    Public Sub MnuModficaConfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuModficaConfig.Click, tbConfig.Click
        Dim frm As New FrmImpostazioni
        frm.ShowDialog()
        CaricaPorte()
        CaricaDatiPortaTB()
        AbilitaMenu()
    End Sub

    ''' <summary>
    ''' Shared by the menu item and the disconnect toolbar button.
    ''' </summary>
    Public Sub MnuStazioneChiudi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStazioneChiudi.Click, tbDisconnetti.Click
        ChiudiConnessione()
    End Sub

    ''' <summary>
    ''' Shared by the menu item and the connect toolbar button.
    ''' </summary>
    Public Sub MnuStazioneConnetti_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStazioneConnetti.Click, tbConnetti.Click
        Connetti()
    End Sub

    ''' <summary>
    ''' Data is loaded before the hardware connects: test cards, then the Obterex file and
    ''' categories, then printer data, symbols, the QR check, and the web server. Only after that is
    ''' the reader chosen by Sistema connected.
    ''' </summary>
    Public Sub Connetti()
        CaricaCardsTest()

        ' With UsaFileObterex, the race file named in the reader file is opened for its Giorno,
        ' and categories are loaded only after that.
        If CType(FileGara, Engine.Dati.FileCallero).UsaFileObterex Then
            ApriFileObterex(CType(FileGara, Engine.Dati.FileCallero).NomeFileObterex, CType(FileGara, Engine.Dati.FileCallero).Giorno)
            CaricaCategorie()
        End If
        If CType(FileGara, Engine.Dati.FileCallero).UsaStampante Then
            CaricaDatiStampante()
            CreaImmaginiStampa()
        End If

        ' Symbols are kept only for training files whose path file opens. In every other case
        ' FileSymbols is cleared, so symbols from an earlier connection are not reused.
        If FileGara.Allenamento Then
            If Not ApriFileSymbols(FileGara.FilePercorsi) Then
                FileSymbols = Nothing
            End If
        Else
            FileSymbols = Nothing
        End If

        ' Runs after the Obterex file has been opened, because it tests the engine's current race.
        CheckQRCustom()

        InizializzaWebServer()


        ' Connetti does not check the outcome itself. ConnettiSI and ConnettiSFR below change
        ' Stato and call AbilitaMenu only when they succeed.
        Select Case (FileGara.Sistema)
            Case TypeSistemaReader.SportIdent
                ConnettiSI()
            Case TypeSistemaReader.SFR
                ConnettiSFR()
            Case TypeSistemaReader.Learnjoy
                ConnettiLJ()
            Case TypeSistemaReader.ObterexTS
                ConnettiOTS()
        End Select

    End Sub

    ''' <summary>
    ''' Example: UsaQR on and QR containing "{bib}" gives True; an empty QR, a QR without that
    ''' placeholder, or no race loaded gives False.
    ''' </summary>
    Private Sub CheckQRCustom()
        CustomQR = MyEngine.Instance.Gara IsNot Nothing AndAlso Impostazioni.UsaQR AndAlso Not String.IsNullOrEmpty(Impostazioni.QR) AndAlso Impostazioni.QR.Contains("{bib}")
    End Sub

    Public Sub ConnettiSI()
        Dim PortID As Byte
        ' Reset first, and set back to True only when a station is found.
        blnConnect = False

        ' The COM prefix is removed before conversion, so "COM4" becomes "4" and then the Byte
        ' port number 4.
        PortID = Utils.Instance.ConvertTo(CType(FileGara, Engine.Dati.FileCallero).Port.Replace("COM", ""), 0)
        StatoStazione = SportIdent.DetectStation(PortID, Trim(CType(FileGara, Engine.Dati.FileCallero).BaudRate))


        ' Only Connect changes Stato. PortOpen and NoStation show a message box, log in red and
        ' set the error message, while the form stays in its file-open state.
        Select Case StatoStazione

            Case StatoStation.PortOpen
                MsgBox(LM.T("Porta {0} aperta.", CType(FileGara, Engine.Dati.FileCallero).Port), MsgBoxStyle.Critical, "Obterex Reader")
                AddLog(LM.T("Porta {0} aperta.", CType(FileGara, Engine.Dati.FileCallero).Port), Color.Red.ToArgb, True, False)
                CambiaStato(StatoMessaggio.Errore, "")

            Case StatoStation.NoStation
                MsgBox(LM.T("Nessuna stazione su Porta {0}.", CType(FileGara, Engine.Dati.FileCallero).Port), MsgBoxStyle.Critical, "Obterex Reader")
                AddLog(LM.T("Nessuna stazione su Porta {0}.", CType(FileGara, Engine.Dati.FileCallero).Port), Color.Red.ToArgb, True, False)
                CambiaStato(StatoMessaggio.Errore, "")

            Case StatoStation.Connect
                blnConnect = True
                ' Stato and the menus are updated before the station data is read.
                Stato = ReaderStato.Connesso
                AbilitaMenu()
                SiComm.GetSiS_sdata_NewBoard()
                Funzioni.Wait(300)
                Dim dNow As DateTime = Date.Now
                AddLog(String.Format("[{0} {1}]", dNow.ToShortDateString, dNow.ToLongTimeString), Color.Black.ToArgb, True, False)
                AddLog(LM.T("Stazione connessa a {0} bit/s", SportIdent.strBautRate), Color.Blue.ToArgb, True, False)
                ' The warning appears only when the station reports no extended protocol and the
                ' file is not set to use the old protocol. Either one of these suppresses it.
                If Not SiComm.SiS_ExtendedProtocol And Not CType(FileGara, Engine.Dati.FileCallero).UseOldProtocol Then MessageBox.Show(LM.T("Abilitare sulla MasterStation l'Extended protocol, o impostare 'Usa protocollo vecchio' nella configurazione altrimenti le card 8,9,10,11, ecc... non possono essere lette."), LM.T("Connetti"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                CambiaStato(StatoMessaggio.Inserire, "")

        End Select

    End Sub

    ''' <summary>
    ''' Only an exception from Open stops the connection. It is shown and Stato stays as it was;
    ''' otherwise the log is written and the form moves to Connesso.
    ''' </summary>
    Public Sub ConnettiSFR()
        Try
            Dim Handler As Integer = SFRReader.Open
            If Handler <> 0 Then

            End If
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex)
            Exit Sub
        End Try

        AddLog(LM.T("Connessione driver SFR aperta"), Color.Blue.ToArgb, True, False)
        Stato = ReaderStato.Connesso
        AbilitaMenu()
        CambiaStato(StatoMessaggio.Inserire, "")
    End Sub

End Class
