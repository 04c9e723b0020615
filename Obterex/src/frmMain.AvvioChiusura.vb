' Starts and shuts down the main form, and handles the race-state, ranking, external-tool and
' Excel-export menu commands. On load it translates the UI and hooks the engine's state event. It
' reads the command line as a switch or a file path, opens that file or the most recent one, and
' enables the menus. It then starts the optional web and TCP servers, the update check and the
' plugins, shows any new news, and sets the autosave timer. Closing asks for confirmation and
' offers to save before it releases handlers, options, temp files, chat and the file lock. Most
' export handlers run in the same order: choose a target file, call SincronizzaFile, export,
' report, then optionally open the result.
#Region "Imports"

Imports System.IO
Imports System.Threading
Imports Evnovo
Imports Evnovo.Windows
Imports Evnovo.Nations.Classes
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Helpers
Imports Obterex.Engine.Impex
Imports Obterex.Engine.Plugins
Imports Obterex.Langs
Imports Obterex.Net

#End Region ' Imports

Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Declarations"

    Public ToolTip1 As ToolTip

    ''' <summary>
    ''' Set when the whole command line is exactly "-slave". It selects AbilitazioniMenuSlave
    ''' instead of AbilitazioniMenu, keeps the web and TCP servers off, and suppresses the save
    ''' prompt on closing.
    ''' </summary>
    Public Slave As Boolean
    ''' <summary>
    ''' Set when the whole command line is exactly "-lite"; that command line is then not treated as
    ''' a file path.
    ''' </summary>
    Public Lite As Boolean

    ''' <summary>
    ''' Assigned to the loading form in frmMain_Load and cleared in frmMain_FormClosed, so it is
    ''' Nothing before load and after the form has closed.
    ''' </summary>
    Friend Shared Instance As frmMain

    ''' <summary>
    ''' Holds the last update type reported by CheckUpdate. None and Error are never stored here.
    ''' </summary>
    Dim TipoAggiornamento As Enums.TypeUpdate

#End Region ' Declarations

#Region "Events"

    Private Sub frmMain_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load

        LM.Translate(Me, ToolTip1)
        LM.Translate(Me.MainMenu1)

        LM.Translate(Me.MenuMD)

        LM.Translate(Me.tbToolBar)

        StrVersione = Evnovo.Utils.Instance.GetVersion(Me.GetType.Assembly)

        Instance = Me

        ' The same handler is removed in frmMain_FormClosing, so the engine stops calling this
        ' form once it closes; both statements must name the same method.
        AddHandler MyEngine.Instance.CambioStatoEvent, AddressOf CambioStatoHandler

        ' Status bar items 5 and 6 receive the short date and short time of the current culture at
        ' load.
        sbStatusBar.Items(5).Text = DateTime.Now.ToString("d")
        sbStatusBar.Items(6).Text = DateTime.Now.ToString("t")
        CambiaStato()

        CaricaChiave()

        If MyEngine.Instance.Opzioni.Extra.Contains(213213) Then

        End If

        ' Command() returns the entire argument string, so each switch matches only when it is the
        ' sole argument; "-slave" followed by a path would be treated as a file name.
        Dim strFile As String = Command()

        ' Clearing strFile skips the explicit file open below, but it leaves the
        ' open-last-recent-file branch available.
        If strFile = "-slave" Then
            strFile = ""
            Me.Slave = True
            Me.AbilitazioniMenuSlave()
        End If
        If strFile = "-lite" Then
            strFile = ""
            Me.Lite = True
        End If

        If Len(strFile) > 0 Then
            ' Quotes are stripped before FileInfo is built. FileInfo resolves a relative path
            ' against the current directory, so Apri always receives a full path.
            strFile = strFile.Replace(Chr(34), "")
            Dim f1 As New System.IO.FileInfo(strFile)

            Dim fName As String = f1.FullName


            Apri(fName, Nothing)

        End If

        UpdateMenuFileRecenti()

        ' Se non ho caricato nessun file provo ad aprire ultimo usato
        If (Len(strFile) <= 0) AndAlso MyEngine.Instance.Opzioni.ApriFileAllaPartenza Then
            ' Only the first recent entry is tried, and only if it still exists on disk. A missing
            ' file is skipped without any message.
            If MyEngine.Instance.Opzioni.FileRecenti.Length > 0 Then
                If File.Exists(MyEngine.Instance.Opzioni.FileRecenti(0)) Then
                    ApriFileRecente(0)
                End If
            End If
        End If

        ' Menu enabling runs after any file opening above.
        If Me.Slave Then
            Me.AbilitazioniMenuSlave()
        Else
            AbilitazioniMenu()
        End If

        ' rendo attivo il web server

        If MyEngine.Instance.Opzioni.EnableWebServer AndAlso (Me.Slave = False) Then
            ' The web server needs the option enabled, a non-slave instance and a passing Ultimate
            ' check from VerificaVersione. Any failure of VerificaVersione skips the start without
            ' further action here.
            If VerificaVersione(Enums.TypeVersione.Ultimate, ExtraFunction.None, False) Then
                StartWebServer()
            End If
        End If

        ' rendo attivo il server tcpip
        If MyEngine.Instance.Opzioni.EnableServer AndAlso (Me.Slave = False) Then
            ' If the port cannot be opened, a warning shows ServerPort, but loading continues with
            ' the TCP server off.
            If VerificaV4(False) Then
                If Not TcpIpObterex.Instance.StartSocket() Then
                    MessageBox.Show(LM.T("Non è stato possibile aprire la porta '{0}' tcp/ip", MyEngine.Instance.Opzioni.ServerPort), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If

            End If
        End If

        Try
            ' The handler is attached before StartCheck so that any UpdateEvent raised by the
            ' check reaches CheckUpdate. Exceptions from either call are swallowed so that startup
            ' is not interrupted.
            AddHandler Engine.Helpers.CheckUpdate.Instance.UpdateEvent, AddressOf Me.CheckUpdate
            Engine.Helpers.CheckUpdate.Instance.StartCheck()
        Catch ex As Exception

        End Try

        ' StatUpdate runs at most once per calendar day. Only the date parts are compared, and
        ' USUpdate is then set to Now. Example: an earlier day stored in USUpdate triggers the
        ' call; a second start on the same day finds equal dates and skips it.
        If Not MyEngine.Instance.Opzioni.USUpdate.Date = Now.Date Then
            Engine.Helpers.CheckUpdate.Instance.StatUpdate(2, "", strNomeChiave, IsDemo)
            MyEngine.Instance.Opzioni.USUpdate = Now
        End If


        Try

            ' Plugin configuration and menu errors are swallowed, so a bad plugin leaves the
            ' plugin menu incomplete rather than stopping the load.
            PluginManager.Instance.ApriConfig()
            PluginManager.Instance.UpdateMenu(Me.mnuUtilitaPlugins)

        Catch ex As Exception

        End Try


        ' avverto se piu di 400

        AvvisiProfessional()

        Dim news As String = Engine.Utils.Instance.AppPath("news.xml")
        Dim editNewsVisibile As Boolean = False
        If File.Exists(Engine.Utils.Instance.AppPath(news)) Then
            Dim datiNews As New DatiNews
            datiNews.LoadFromXml(news)
            ' cerco se è maggiore dell’ultima news visualizzata
            If datiNews.Id > MyEngine.Instance.Opzioni.LastNewsYoutube Then
                Dim fNews As New frmNewsYoutube(datiNews)
                fNews.ShowDialog()
                MyEngine.Instance.Opzioni.LastNewsYoutube = datiNews.Id
                editNewsVisibile = True
            End If
        End If

        ' The autosave timer follows the options. Timer.Interval is in milliseconds, which is what
        ' GetTempoSalvataggioMS supplies.
        TimerSave.Enabled = MyEngine.Instance.Opzioni.SalvataggioTimer
        TimerSave.Interval = MyEngine.Instance.Opzioni.GetTempoSalvataggioMS()

        If Evnovo.Utils.Instance.GetWindowsType() = WindowsType.Win10 Then
            ' On Windows 10 this replaces, rather than adds to, the process-wide protocol setting
            ' used by later ServicePointManager connections. Other Windows versions keep the
            ' default.
            System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
        End If

    End Sub

    ''' <summary>
    ''' Starts the server on WebServerPort, then subscribes seven handlers. If Start throws, no
    ''' handler is attached and the error dialog names the port. StopWebServer removes this same
    ''' set, so any handler added here must also be removed there.
    ''' </summary>
    Friend Sub StartWebServer()
        Try

            ORHttpServer.Start(MyEngine.Instance.Opzioni.WebServerPort)

            AddHandler ORHttpServer.Server.CardIn, AddressOf LeggiCalleRo
            AddHandler ORHttpServer.Server.OnUpdate, AddressOf ServerUpdate
            AddHandler ORHttpServer.Server.OnFinish, AddressOf ServerFinish
            AddHandler ORHttpServer.Server.OnRadioTime, AddressOf ServerRadioTime
            AddHandler ORHttpServer.Server.OnUpdateAtleti, AddressOf ServerUpdateAtleti
            AddHandler ORHttpServer.Server.OnChatMessage, AddressOf ServerChat
            AddHandler ORHttpServer.Server.OnGenericCallback, AddressOf ServerGenericCallback
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore Web Server: verificare porta {0} (porta già usata, firewall, ecc...)", MyEngine.Instance.Opzioni.WebServerPort), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Handlers are removed only when a server object exists, but Stop is always attempted. Any
    ''' exception from either step is shown instead of propagating to the caller.
    ''' </summary>
    Friend Sub StopWebServer()

        Try
            If ORHttpServer.Server IsNot Nothing Then
                RemoveHandler ORHttpServer.Server.CardIn, AddressOf LeggiCalleRo
                RemoveHandler ORHttpServer.Server.OnUpdate, AddressOf ServerUpdate
                RemoveHandler ORHttpServer.Server.OnFinish, AddressOf ServerFinish
                RemoveHandler ORHttpServer.Server.OnRadioTime, AddressOf ServerRadioTime
                RemoveHandler ORHttpServer.Server.OnUpdateAtleti, AddressOf ServerUpdateAtleti
                RemoveHandler ORHttpServer.Server.OnChatMessage, AddressOf ServerChat

                RemoveHandler ORHttpServer.Server.OnGenericCallback, AddressOf ServerGenericCallback
            End If

            ORHttpServer.Stop()
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore Web Server"), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

#Region "Update"

    ''' <summary>
    ''' Handles CheckUpdate.UpdateEvent. None and Error leave the form unchanged; any other type is
    ''' stored and makes the new-version menu item visible with the reported version text.
    ''' </summary>
    Private Sub CheckUpdate(type As Enums.TypeUpdate, versione As String)

        If type = Enums.TypeUpdate.None OrElse type = Enums.TypeUpdate.Error Then Return

        TipoAggiornamento = type

        MnuNuovaVersione.Text = LM.T("Nuova Versione {0}!", versione)
        MnuNuovaVersione.Visible = True

    End Sub
    ''' <summary>
    ''' Launches the external updater. On NT 6.0 or later the "runas" verb requests elevation. The
    ''' lower-cased program name from LangConfig is appended as a switch; example: arguments "/x"
    ''' with program "Abc" becomes "/x -abc".
    ''' </summary>
    Private Sub StartAggiornamento(Optional arguments As String = "")

        Dim PSI As New ProcessStartInfo

        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            If Not Environment.OSVersion.Version.Major < 6 Then 'Vista or higher
                PSI.Verb = "runas" ' start with admin rights
            End If
        End If

        arguments = String.Format("{0} -{1}", arguments, LangConfig.Instance.CurrentConfiguration.Program.ToLowerInvariant)

        Dim strUpdate As String = Nothing
        ' Numbered updaters are searched from 9 down to 1, and the highest existing one wins. If
        ' none exists, the plain Obterex.Update.exe is used.
        For i As Integer = 9 To 1 Step -1
            strUpdate = Path.Combine(Application.StartupPath, String.Format("Obterex.Update.{0}.exe", i))
            If File.Exists(strUpdate) Then
                Exit For
            End If
        Next

        ' When no numbered updater exists, the loop ends with the path for number 1, which fails
        ' this test, so the plain updater path replaces it.
        If Not File.Exists(strUpdate) Then
            strUpdate = Path.Combine(Application.StartupPath, "Obterex.Update.exe")
        End If

        PSI.FileName = strUpdate
        PSI.Arguments = arguments
        Try
            ' Any start failure, including a declined elevation prompt (which Process.Start
            ' reports as a Win32Exception), shows the raw message and then a generic
            ' administrative-rights warning.
            Process.Start(PSI)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            MessageBox.Show(LM.T("Non è possibile eseguire l'aggiornamento, non si dispone de diritti amministrativi per eseguire l'applicazione."), "Aggiornamento", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

#End Region ' Update

    ''' <summary>
    ''' Applies only to the Professional version. The warning can be turned off through the dialog's
    ''' NonMostrare choice, but MaxAtleti is set to 400 whether or not it was shown.
    ''' </summary>
    Private Sub AvvisiProfessional()

        If Not TipoVersione = Enums.TypeVersione.Professional Then
            Return
        End If

        If MyEngine.Instance.Opzioni.VisualizzaAvviso400_01 Then
            Dim fMsg As New FrmCheckMsgBox("Il limite di atleti per la versione Professional è di 400. Per rimuovere il limite occorre passare alla versione Ultimate.")
            fMsg.ShowDialog()
            If fMsg.NonMostrare Then
                MyEngine.Instance.Opzioni.VisualizzaAvviso400_01 = False
            End If
        End If

        MaxAtleti = 400

    End Sub

    ''' <summary>
    ''' The close runs in three steps: confirmation for a race in progress, the save prompt, then
    ''' cleanup. Either of the first two steps can cancel the close and return before any cleanup.
    ''' </summary>
    Private Sub frmMain_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles Me.FormClosing
        If Not Gara Is Nothing Then
            ' Because of AndAlso, the question is asked only in the Partenza state; a No answer
            ' cancels the close.
            If Gara.StatoGara = Engine.Enums.TypeStatoGara.Partenza AndAlso _
                MessageBox.Show(LM.T("Gara in corso, chiudere lo stesso?"), LM.T("Chiudi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                eventArgs.Cancel = True
                Exit Sub
            End If
        End If

        Dim msg As MsgBoxResult = MsgBoxResult.No
        ' The prompt needs unsaved changes, an existing Gara whose state is not FileNonAperto, and
        ' a non-slave instance. Otherwise msg stays No and the form closes without saving.
        If MyEngine.Instance.ProgettoModificato AndAlso Not Gara Is Nothing AndAlso Gara.StatoGara <> Engine.Enums.TypeStatoGara.FileNonAperto AndAlso Not Slave Then
            ' OkCancel (1) Or AbortRetryIgnore (2) gives style 3, which is YesNoCancel. Yes saves,
            ' No closes without saving, and Cancel keeps the form open, as does a save that fails.
            msg = MsgBox(LM.T("Il File {0} è stato modificato. Salvare le modifiche?", MyEngine.Instance.NomeFile), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, LM.T("Salvare?"))
        End If

        If msg = MsgBoxResult.Cancel Then
            eventArgs.Cancel = True
            Return
        ElseIf msg = MsgBoxResult.Yes Then
            ' The save goes through the menu handler. If ProgettoModificato is still set
            ' afterwards, the save is treated as failed.
            mnuFileSave_Click(mnuFileSave, New EventArgs)
            If MyEngine.Instance.ProgettoModificato Then
                eventArgs.Cancel = True
                Return
            End If
        End If

        ' Cleanup is reached only when the close is no longer cancelled.
        RemoveHandler MyEngine.Instance.CambioStatoEvent, AddressOf CambioStatoHandler

        MyEngine.Instance.SalvaOpzioni()

        MyEngine.Instance.PulisciTempDirectory()

        StopChat()

        ' Removes the lock of the file currently recorded in PercorsoFile.
        RemoveLock(MyEngine.Instance.PercorsoFile)

    End Sub

    Private Sub frmMain_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed
        ' Cleared after the form has closed, so code that reads frmMain.Instance finds Nothing
        ' from then on.
        frmMain.Instance = Nothing

    End Sub

    ''' <summary>
    ''' Closing the race requires zero athletes still in race (Situazione GAR or PAR) and zero
    ''' SubJudice. The SubJudice check comes first; example: 2 SubJudice and 3 in race reports only
    ''' the 2.
    ''' </summary>
    Public Sub MnuChiudiGara_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuChiudiGara.Click

        Dim answer As MsgBoxResult = MsgBox(LM.T("Se si chiude la gara non sarà più possibile modificare i dati. Continuare?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, LM.T("Chiudi Gara"))

        If answer = MsgBoxResult.Yes Then

            ' controllo che tutti gli atleti siano all'arrivo o squalificati/ritirati
            Dim counterOutRace As Integer = 0
            Dim appSubJudice As Integer = 0

            For Each ath As DatiAtleta In Gara.Atleti.Values
                If ath.Situazione = Engine.Enums.TypeSituazione.GAR Or ath.Situazione = Engine.Enums.TypeSituazione.PAR Then
                    counterOutRace += 1
                End If
                If ath.SubJudice Then
                    appSubJudice += 1
                End If
            Next


            If appSubJudice > 0 Then
                MsgBox(LM.T("Impossibile chiudere gara N°{0} atleti risultano SubJudice.", appSubJudice), MsgBoxStyle.Exclamation, LM.T("Chiudi Gara"))

            ElseIf counterOutRace = 0 Then

                ' The state is set before ModificaFile and the backup, so the backup is taken with
                ' the closed state already applied; CheckCards follows.
                Gara.StatoGara = Engine.Enums.TypeStatoGara.GaraChiusa
                ModificaFile()
                SalvaBackupStato(Engine.Enums.TypeStatoGara.GaraChiusa)
                MyEngine.Instance.Progetto.CheckCards()
            Else
                MsgBox(LM.T("Impossibile chiudere gara N°{0} atleti risultano ancora in gara.", counterOutRace), MsgBoxStyle.Exclamation, LM.T("Chiudi Gara"))

            End If

        End If

    End Sub

    Public Sub MnuChiudiPreGara_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuChiudiPreGara.Click

        Dim answer As MsgBoxResult = MsgBox(LM.T("Chiudere il pre-gara?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, LM.T("Chiudi Pre-Gara"))

        If answer = MsgBoxResult.Yes Then

            ' Unlike closing the race, closing the pre-race performs no check on the athletes
            ' after confirmation.
            Gara.StatoGara = Engine.Enums.TypeStatoGara.PreGaraChiuso
            ModificaFile()
            Instance.SalvaBackupStato(Engine.Enums.TypeStatoGara.PreGaraChiuso)
            MyEngine.Instance.Progetto.CheckCards()

        End If

    End Sub

    ''' <summary>
    '''     Se file salvato attivo visualizzazione classifiche
    ''' </summary>
    Public Sub MnuClassifiche_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuClassifiche.Click

        Dim statoGara As Enums.TypeStatoGara = Gara.StatoGara

        If statoGara = Enums.TypeStatoGara.FileNonAperto Then
            MsgBox(LM.T("Nessun file aperto. Selezionare 'Nuovo' o 'Apri' dal menù File."), MsgBoxStyle.Exclamation, "Obterex")
        ElseIf statoGara = Enums.TypeStatoGara.FileNuovo Then
            MsgBox(LM.T("Impossibile visualizzare le classifiche pre-gara non ancora chiuso."), MsgBoxStyle.Exclamation, "Obterex")
        ElseIf statoGara = Enums.TypeStatoGara.PercorsiInseriti Then
            MsgBox(LM.T("Impossibile visualizzare le classifiche pre-gara non ancora chiuso."), MsgBoxStyle.Exclamation, "Obterex")
        ElseIf statoGara = Enums.TypeStatoGara.CategorieInserite Then
            MsgBox(LM.T("Impossibile visualizzare le classifiche pre-gara non ancora chiuso."), MsgBoxStyle.Exclamation, "Obterex")
        ElseIf statoGara = Enums.TypeStatoGara.AtletiInseriti Then
            MsgBox(LM.T("Impossibile visualizzare le classifiche pre-gara non ancora chiuso."), MsgBoxStyle.Exclamation, "Obterex")
        ElseIf statoGara = Enums.TypeStatoGara.Griglie Then
            MsgBox(LM.T("Impossibile visualizzare le classifiche pre-gara non ancora chiuso."), MsgBoxStyle.Exclamation, "Obterex")
        ElseIf statoGara = Enums.TypeStatoGara.PreGaraChiuso Then
            MsgBox(LM.T("Impossibile visualizzare le classifiche non ancora stata data la partenza."), MsgBoxStyle.Exclamation, "Obterex")
        ElseIf statoGara >= Enums.TypeStatoGara.Partenza Then
            If Not SincronizzaFile() Then Return
            Dim fClass As New FrmClassifiche()
            fClass.ShowDialog()
        End If

    End Sub

    Public Sub MnuCostoIscrizione_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuCostoIscrizione.Click

    End Sub

    Public Sub MnuEseguiCrono_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuEseguiCrono.Click

        On Error GoTo L0

        ' The executable is looked up in the application directory. Any start failure jumps to L0,
        ' which shows a message titled with error number 21.
        Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "crono.exe"))

        Exit Sub
L0:
        MsgBox(LM.T("Errore caricamento 'crono.exe'."), MsgBoxStyle.Exclamation, LM.T("Errore N°{0}", 21))

    End Sub

    Public Sub MnuEseguiCalleRo_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuEseguiCalleRo.Click

        ' Any failure of Process.Start, such as a missing callero.exe, jumps to L0. Exit Sub keeps
        ' the message from showing on success.
        On Error GoTo L0

        Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "callero.exe"))

        Exit Sub
L0:
        MsgBox(LM.T("Errore caricamento 'callero.exe'."), MsgBoxStyle.Exclamation, LM.T("Errore N°{0}", 43))

    End Sub

#Region "Esportazione Excel"

    Public Sub MnuEsportaFormatoExcelClassificaSocieta_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuEsportaFormatoExcelClassificaSocieta.Click

        ' Each society export stops when SincronizzaFile returns False and otherwise passes its
        ' ranking type to SalvaXls.
        If Not SincronizzaFile() Then Return

        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaSocieta, LM.T("Classifica"))

    End Sub
    Private Sub MnuEsportaFormatoExcelClassificaSocietaNaz_Click(sender As Object, e As EventArgs) Handles MnuEsportaFormatoExcelClassificaSocietaNaz.Click


        If Not SincronizzaFile() Then Return

        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaSocietaNazGSS, LM.T("Classifica"))


    End Sub
    Private Sub MnuEsportaFormatoExcelClassificaSocietaReg_Click(sender As Object, e As EventArgs) Handles MnuEsportaFormatoExcelClassificaSocietaReg.Click

        If Not SincronizzaFile() Then Return

        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaSocietaRegGSS, LM.T("Classifica"))

    End Sub

    ' Fiso
    Public Sub MnuEsportaFormatoExcelFileFiso_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuEsportaFormatoExcelFileFiso.Click, MnuEsportaFisoRisultatiExcel.Click

        If Not SincronizzaFile() Then Return

        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaFiso, "anno_201x_gara_xx")

    End Sub

    ''' <summary>
    ''' The save dialog comes before SincronizzaFile, so cancelling it avoids the synchronization.
    ''' Score races use the score export. The pursuit question is asked only when Gara.Pursuit is
    ''' set, and a No answer falls back to the normal ranking.
    ''' </summary>
    Public Sub MnuEsportaFormatoExcelClassifica_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuEsportaFormatoExcelClassifica.Click

        Dim f1 As New SaveFileDialog()
        f1.FileName = LM.T("Classifica")
        f1.Filter = LM.T("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
        f1.OverwritePrompt = True
        If f1.ShowDialog() <> DialogResult.OK Then Return

        If Not SincronizzaFile() Then Return

        If Gara.TipoGara = Enums.TypeGara.Score Then
            ExpXls.Instance.ExpXlsClassificaScore(f1.FileName)
        Else

            If Gara.Pursuit AndAlso MessageBox.Show(LM.T("Stampare classifica pursuit?"), LM.T("Gara pursuit"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                ExpXls.Instance.ExpXlsClassificaPursuit(f1.FileName)
            Else
                ExpXls.Instance.ExpXlsClassifica(f1.FileName)
            End If
        End If

        FrmWait.Close()
        MsgBox(LM.T("File '{0}' creato.", Path.GetFileName(f1.FileName)), MsgBoxStyle.Information, "Obterex")

        If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then

            MdlFunzioni.OpenLink(f1.FileName)

        End If

    End Sub

    ''' <summary>
    ''' Same choose, sync, export, report order as the ranking export. It has no wait form or
    ''' exception handling, so export errors propagate to the caller.
    ''' </summary>
    Public Sub MnuEsportaFormatoExcelGrigliaCategorie_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuEsportaFormatoExcelGrigliaCategorie.Click

        Dim f1 As New SaveFileDialog()
        f1.FileName = LM.T("Griglia Categorie")
        f1.Filter = LM.T("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
        f1.OverwritePrompt = True
        If f1.ShowDialog() <> DialogResult.OK Then Return

        If Not SincronizzaFile() Then Return

        ExpXls.Instance.ExpXlsGrigliaCategorie(f1.FileName)


        MsgBox(LM.T("File '{0}' creato.", Path.GetFileName(f1.FileName)), MsgBoxStyle.Information, "Obterex")

        If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then

            MdlFunzioni.OpenLink(f1.FileName)

        End If

    End Sub

    Public Sub MnuEsportaFormatoExcelGrigliaTempi_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuEsportaFormatoExcelGrigliaTempi.Click

        Dim f1 As New SaveFileDialog()
        f1.FileName = LM.T("Griglia")
        f1.Filter = LM.T("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
        f1.OverwritePrompt = True
        If f1.ShowDialog() <> DialogResult.OK Then Return

        If Not SincronizzaFile() Then Return

        ExpXls.Instance.ExpXlsGrigliaTempi(f1.FileName)


        MsgBox(LM.T("File '{0}' creato.", Path.GetFileName(f1.FileName)), MsgBoxStyle.Information, "Obterex")

        If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then

            MdlFunzioni.OpenLink(f1.FileName)

        End If

    End Sub

    ''' <summary>
    ''' Time-based general ranking: passes False for classificaPunti.
    ''' </summary>
    Private Sub mnuXLSGeneraleTempo_Click(sender As Object, e As EventArgs) Handles mnuXLSGeneraleTempo.Click

        EsportaXLSGenerale(False)

    End Sub

    ''' <summary>
    ''' Points-based general ranking: passes True for classificaPunti.
    ''' </summary>
    Private Sub mnuXLSGeneralePerPunti_Click(sender As Object, e As EventArgs) Handles mnuXLSGeneralePerPunti.Click

        EsportaXLSGenerale(True)

    End Sub

    ''' <summary>
    ''' Shows FrmWait and calls DoEvents so the wait form can paint before the long export starts.
    ''' ResetWaitForm runs on both the success and failure paths, ahead of the message box. Export
    ''' errors are shown instead of propagating.
    ''' </summary>
    Private Sub EsportaXLSGenerale(classificaPunti As Boolean)
        Dim f1 As New SaveFileDialog()
        f1.FileName = LM.T("Classifica")
        f1.Filter = LM.T("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
        f1.OverwritePrompt = True
        If f1.ShowDialog() <> DialogResult.OK Then Return

        If Not SincronizzaFile() Then Return

        FrmWait.Show()
        Application.DoEvents()
        Try
            ExpXls.Instance.ExpXlsClassificaGenerale(f1.FileName, classificaPunti)
            ResetWaitForm()

            MsgBox(LM.T("File '{0}' creato.", Path.GetFileName(f1.FileName)), MsgBoxStyle.Information, "Obterex")

            If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then

                MdlFunzioni.OpenLink(f1.FileName)

            End If
        Catch ex As Exception
            ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)

        End Try

    End Sub

    ''' <summary>
    ''' Relay ranking export, following the same wait-form and error-handling order as
    ''' EsportaXLSGenerale.
    ''' </summary>
    Private Sub MnuEsportaExcelClassificaStaffette_Click(sender As Object, e As EventArgs) Handles MnuEsportaFormatoExcelClassificaStaffette.Click
        Dim f1 As New SaveFileDialog()
        f1.FileName = LM.T("Classifica")
        f1.Filter = LM.T("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
        f1.OverwritePrompt = True
        If f1.ShowDialog() <> DialogResult.OK Then Return

        If Not SincronizzaFile() Then Return

        FrmWait.Show()
        Application.DoEvents()
        Try
            ExpXls.Instance.ExpXlsClassificaStaffette(f1.FileName)
            ResetWaitForm()

            MsgBox(LM.T("File '{0}' creato.", Path.GetFileName(f1.FileName)), MsgBoxStyle.Information, "Obterex")

            If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then

                MdlFunzioni.OpenLink(f1.FileName)

            End If
        Catch ex As Exception
            ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)

        End Try
    End Sub

#End Region ' Esportazione Excel

#End Region ' Events

End Class
