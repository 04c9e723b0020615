Imports System.IO
Imports Obterex.Engine.Dati

''' <summary>
''' Start, layout, file, station and help commands of the main form. bytStato is 0 with no file,
''' 1 with a file open and 2 while the station is connected.
''' </summary>
Partial Friend Class FrmMain

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public ReadOnly Property ValidaLanterneMancanti() As Boolean
        Get
            Return Gara IsNot Nothing AndAlso Gara.ValidaLanterneMancanti
        End Get
    End Property

    ''' <summary>
    ''' The settings folder under the roaming application data, created when missing.
    ''' </summary>
    Public ReadOnly Property CartellaDati As String
        Get
            Dim sCartella As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Evnovo", "CalleRo")
            Directory.CreateDirectory(sCartella)
            Return sCartella
        End Get
    End Property

    Public ReadOnly Property CartellaBackup As String
        Get
            Dim sCartella As String = Path.Combine(CartellaDati, "Bak")
            Directory.CreateDirectory(sCartella)
            Return sCartella
        End Get
    End Property

    Private ReadOnly Property FileOpzioni As String
        Get
            Return Path.Combine(CartellaDati, "setting220.xml")
        End Get
    End Property

    Private Sub FrmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        AddHandler Application.ThreadException, AddressOf UIThreadException
        Obterex.Langs.LangConfig.Instance.Load()
        If Obterex.Langs.LangConfig.Instance.Update() Then Obterex.Langs.LangConfig.Instance.Save()
        CaricaDizionario()

        ImgPers.AddRange({_ImgPers_0, _ImgPers_1, _ImgPers_2})
        ApriFileImpostazioniXML(FileOpzioni)
        CaricaChiave()
        CaricaImmaginiPersonalizzate()

        CaricaPorte()
        CaricaBaudRate()
        WebResults = New Obterex.Net.CalleroResults(Impostazioni.WebServer, 5, Impostazioni.BloccaInvioDatiServer)
        AddHandler WebResults.ErrorServer, AddressOf ErrorServer

        bytStato = 0
        AbilitaMenu()
        CambiaStato(StatoMessaggio.Nessuno)
        Ridimensiona()
        LM.Translate(Me)
    End Sub

    Private Sub FrmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Ridimensiona()
    End Sub

    ''' <summary>
    ''' Gives the status image and the message their share of the window height (SpazioSemaforo,
    ''' SpazioMessaggio, in percent); the log takes the rest.
    ''' </summary>
    Public Sub Ridimensiona()
        If SCMain Is Nothing OrElse WindowState = FormWindowState.Minimized Then Exit Sub
        Dim h As Integer = SCMain.Height
        Try
            SCMain.SplitterDistance = h * Impostazioni.SpazioSemaforo \ 100
            SCInterno.SplitterDistance = h * Impostazioni.SpazioMessaggio \ 100
        Catch ex As ArgumentException
            ' A window too small for the shares keeps its layout.
        End Try
    End Sub

    ''' <summary>
    ''' Unsent web results and an open connection are asked about first; No keeps the program open.
    ''' </summary>
    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If WebResults IsNot Nothing AndAlso WebResults.Queue > 0 AndAlso MessageBox.Show(LM.T("Alcuni tempi non sono stati inviati tramite webserver, chiudendo i tempi dovranno essere caricati in Obterex tramite il file osc.") & vbNewLine & vbNewLine & LM.T("Chiudere lo stesso?"), LM.T("Chiudi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            e.Cancel = True
            Exit Sub
        End If
        If bytStato = 2 Then
            If MessageBox.Show(LM.T("La connesione risulta ancora aperta, chiudere lo stesso?"), LM.T("Chiudi"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
                Exit Sub
            End If
            If Impostazioni.SpegniStazione Then SiComm.SetSiS_OFF()
        End If
        If blnFileModificato AndAlso bytStato <> 0 AndAlso MsgBox(LM.T("Il file '{0}' è stato modificato. Salvare le modifiche?", Impostazioni.UltimoFile), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LM.T("Salvare?")) = MsgBoxResult.Yes Then
            MnuFileSalva_Click(MnuFileSalva, EventArgs.Empty)
        End If
        NotifyIcon.Visible = False
        RemoveLock(CurrentFile)
        SalvaImpostazioniFileXML(FileOpzioni)
    End Sub

#Region "File"
    Public Sub MnuFileEsci_Click(sender As Object, e As EventArgs) Handles MnuFileEsci.Click
        Close()
    End Sub

    ''' <summary>
    ''' Asks for the new file, then for its configuration, and saves it at once.
    ''' </summary>
    Public Sub MnuFileNuovo_Click(sender As Object, e As EventArgs) Handles MnuFileNuovo.Click
        Dim dlg As New SaveFileDialog With {.Filter = LM.T(Costanti.FILTRO_FILE_CALLERO), .OverwritePrompt = True}
        If dlg.ShowDialog() <> DialogResult.OK Then
            Impostazioni.UltimoFile = ""
            Exit Sub
        End If
        Impostazioni.UltimoFile = dlg.FileName
        Try
            Text = "Obterex Si-Card - " & dlg.FileName
            FileGara = New FileCallero()
            Nuovo()
            Dim frm As New FrmImpostazioni
            frm.ShowDialog()
            SalvaFileXML(Impostazioni.UltimoFile)
            Log.Text = ""
            If MyEngine.Instance.ProgettoAperto Then MyEngine.Instance.ChiudiProgetto()
            CambiaStato(StatoMessaggio.Nessuno)
            CaricaPorte()
            CaricaDatiPortaTB()
        Catch ex As Exception
            MsgBox(LM.T("Errore salvataggio."), MsgBoxStyle.Critical, "Obterex Si-Card")
        End Try
    End Sub

    Public Sub MnuFileApri_Click(sender As Object, e As EventArgs) Handles MnuFileApri.Click
        Dim risposta As MsgBoxResult = MsgBoxResult.No
        If blnFileModificato AndAlso bytStato <> 0 Then
            risposta = MsgBox(LM.T("Il File '{0}' è stato modificato. Salvare le modifiche?", Impostazioni.UltimoFile), MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, LM.T("Salvare?"))
        End If
        If risposta = MsgBoxResult.Yes Then
            SalvaFileXML(Impostazioni.UltimoFile)
            risposta = MsgBoxResult.No
        End If
        If risposta <> MsgBoxResult.No Then Exit Sub
        Dim dlg As New OpenFileDialog With {.Filter = LM.T(Costanti.FILTRO_FILE_CALLERO), .ShowReadOnly = False}
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Impostazioni.UltimoFile = dlg.FileName
        ApriFileXML(Impostazioni.UltimoFile)
    End Sub

    Public Sub MnuFileSalva_Click(sender As Object, e As EventArgs) Handles MnuFileSalva.Click
        If String.IsNullOrEmpty(Impostazioni.UltimoFile) Then
            MnuFileSalvaCome_Click(MnuFileSalvaCome, EventArgs.Empty)
        Else
            SalvaFileXML(Impostazioni.UltimoFile)
        End If
    End Sub

    Public Sub MnuFileSalvaCome_Click(sender As Object, e As EventArgs) Handles MnuFileSalvaCome.Click
        Dim dlg As New SaveFileDialog With {.Filter = LM.T(Costanti.FILTRO_FILE_CALLERO), .OverwritePrompt = True}
        If dlg.ShowDialog() <> DialogResult.OK Then
            Impostazioni.UltimoFile = ""
            Exit Sub
        End If
        Impostazioni.UltimoFile = dlg.FileName
        SalvaFileXML(Impostazioni.UltimoFile)
        Text = "Obterex Si-Card - " & dlg.FileName
    End Sub

    Public Sub MnuFileSalvaLog_Click(sender As Object, e As EventArgs) Handles MnuFileSalvaLog.Click
        Dim dlg As New SaveFileDialog With {.Filter = LM.T("File rtf (*.rtf)|*.rtf"), .OverwritePrompt = True}
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            Log.SaveFile(dlg.FileName, RichTextBoxStreamType.RichText)
        Catch ex As Exception
            MsgBox(LM.T("Errore salvataggio."), MsgBoxStyle.Critical, "Obterex Si-Card")
        End Try
    End Sub

    ''' <summary>
    ''' A file another copy of the program holds (its .lock exists) opens only if the user says so.
    ''' Any failure leaves no file open.
    ''' </summary>
    Private Sub ApriFileXML(ByRef StrPercorsoFile As String)
        Try
            If StrPercorsoFile <> CurrentFile AndAlso IsLockFile(StrPercorsoFile) AndAlso New frmMessaggioLock().ShowDialog() <> DialogResult.OK Then Exit Sub
            RemoveLock(CurrentFile)
            If MyEngine.Instance.ProgettoAperto Then MyEngine.Instance.ChiudiProgetto()
            FileGara = New FileCallero()
            FileGara.ApriFile(StrPercorsoFile)
            CurrentFile = StrPercorsoFile
            LockFile(StrPercorsoFile)
            blnFileModificato = False
            bytStato = 1
            AbilitaMenu()
            Log.Text = ""
            If Impostazioni.AutoLog AndAlso File.Exists(Path.ChangeExtension(StrPercorsoFile, "rtf")) Then Log.LoadFile(Path.ChangeExtension(StrPercorsoFile, "rtf"))
            CambiaStato(StatoMessaggio.Nessuno)
            CaricaPorte()
            CaricaDatiPortaTB()
            ServerFile = Nothing
            Text = "Obterex Si-Card - " & Path.GetFileName(StrPercorsoFile)
        Catch ex As Exception
            bytStato = 0
            AbilitaMenu()
            MsgBox(LM.T("Errore apertura file: ") & ex.Message, MsgBoxStyle.Critical, LM.T("Errore"))
        End Try
    End Sub

    Private Sub SalvaLog(strPercorsoFile As String)
        Try
            Log.SaveFile(Path.ChangeExtension(strPercorsoFile, "rtf"), RichTextBoxStreamType.RichText)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Saves the file after a reading; when that fails, a copy goes to the backup folder and the
    ''' save is tried once more. With the CSV export on, the readings are written to its file too.
    ''' </summary>
    Private Sub AggiungiNodoXML(ByRef StrPercorsoFile As String, tempi As DatiSITempi)
        Try
            SalvaFileXML(StrPercorsoFile)
        Catch ex As Exception
            If Impostazioni.AbilitaBackup Then FileGara.SalvaFile(Path.Combine(CartellaBackup, Path.GetFileNameWithoutExtension(StrPercorsoFile) & Date.Now.ToString("HHmmss") & ".last"))
            Threading.Thread.Sleep(500)
            SalvaFileXML(StrPercorsoFile)
        End Try
        If Not Impostazioni.ExportCSV Then Exit Sub
        Try
            ExportCSV.Instance.ExportFile(Impostazioni.FileCSV, FileGara, Gara)
        Catch ex As Exception
            AddLog(LM.T("Errore esportazione file CSV file."), Color.Red.ToArgb, True, False)
            AddLog(ex.Message, Color.Red.ToArgb, True, False)
        End Try
    End Sub

    Private Sub SalvaFileXML(ByRef StrPercorsoFile As String)
        FileGara.SalvaFile(StrPercorsoFile)
        blnFileModificato = False
        MnuFileSalva.Enabled = False
        SalvaBackup(StrPercorsoFile)
        For Each copia As String In {FileGara.Backup1, FileGara.Backup2}
            Try
                If Not String.IsNullOrEmpty(copia) Then File.Copy(StrPercorsoFile, copia, True)
            Catch ex As Exception
                If FileGara.AvvisaErroreBackup Then Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore copia file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Keeps LivelliBackup copies name.bak1 (newest) to name.bakN in the backup folder.
    ''' </summary>
    Private Sub SalvaBackup(percorso As String)
        If Not Impostazioni.AbilitaBackup OrElse Not File.Exists(percorso) Then Exit Sub
        Dim bak As String = Path.Combine(CartellaBackup, Path.GetFileNameWithoutExtension(percorso) & ".bak")
        For i As Integer = Impostazioni.LivelliBackup To 2 Step -1
            If File.Exists(bak & i) Then File.Delete(bak & i)
            If File.Exists(bak & (i - 1)) Then File.Move(bak & (i - 1), bak & i)
        Next
        File.Copy(percorso, bak & "1", True)
    End Sub
#End Region

#Region "Stazione"
    ''' <summary>
    ''' Menus and toolbar follow bytStato; the status bar shows the state, port and speed.
    ''' </summary>
    Public Sub AbilitaMenu()
        Dim aperto As Boolean = bytStato >= 1, connesso As Boolean = bytStato = 2
        Dim conGara As Boolean = aperto AndAlso FileGara.UsaFileObterex
        sbStatusBar.Items(0).Text = LM.T({"Nessuna Configurazione Selezionata.", "Configurazione Selezionata.", "Connessione Aperta."}(bytStato))
        sbStatusBar.Items(3).Text = If(connesso, FileGara.Port, "")
        sbStatusBar.Items(4).Text = If(connesso, SportIdent.strBautRate, "")
        MnuFileNuovo.Enabled = Not connesso
        MnuFileApri.Enabled = Not connesso
        If Not aperto Then MnuFileSalva.Enabled = False Else If blnFileModificato Then MnuFileSalva.Enabled = True
        MnuFileSalvaCome.Enabled = aperto
        MnuModifica.Enabled = aperto AndAlso Not connesso
        MnuStazione.Enabled = aperto
        MnuStazioneConnetti.Enabled = aperto AndAlso Not connesso
        MnuStazioneChiudi.Enabled = connesso
        MnuStazioneSpegni.Enabled = connesso
        MnuStazioneReset.Enabled = connesso
        MnuGara.Enabled = conGara
        mnuModificaPercorso.Enabled = Gara IsNot Nothing AndAlso Gara.MultiPercorso
        mnuStampa.Enabled = aperto
        mnuRecuperoBackup.Enabled = Not connesso
        For Each b As ToolStripItem In {tbConfig, tbCom, tbBaudRate, tbConnetti}
            b.Enabled = aperto AndAlso Not connesso
        Next
        tbDisconnetti.Enabled = connesso
        tbSpegniStazione.Enabled = connesso
        For Each b As ToolStripItem In {tbRicarica, tbModicaCallero, tbModificaCategoria}
            b.Enabled = connesso AndAlso conGara
        Next
        cmdReset.Visible = connesso AndAlso Impostazioni.MostraReset
    End Sub

    ''' <summary>
    ''' Changes to the configuration reload the port lists and the menus.
    ''' </summary>
    Public Sub MnuModficaConfig_Click(sender As Object, e As EventArgs) Handles MnuModficaConfig.Click, tbConfig.Click
        Dim frm As New FrmImpostazioni
        frm.ShowDialog()
        CaricaPorte()
        CaricaDatiPortaTB()
        AbilitaMenu()
    End Sub

    Public Sub MnuStazioneConnetti_Click(sender As Object, e As EventArgs) Handles MnuStazioneConnetti.Click, tbConnetti.Click
        Connetti()
    End Sub

    Public Sub MnuStazioneChiudi_Click(sender As Object, e As EventArgs) Handles MnuStazioneChiudi.Click, tbDisconnetti.Click
        ChiudiConnessione()
    End Sub

    Private Sub cmdReset_Click(sender As Object, e As EventArgs) Handles cmdReset.Click
        MnuStazioneReset_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Test cards, race file, printer and web server are made ready before the station connects.
    ''' </summary>
    Public Sub Connetti()
        CaricaCardsTest()
        If FileGara.UsaFileObterex Then
            ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
            CaricaCategorie()
        End If
        If FileGara.UsaStampante Then
            CaricaDatiStampante()
            CreaImmaginiStampa()
        End If
        InizializzaWebServer()

        blnConnect = False
        ' "COM3" gives port 3.
        Dim PortID As Byte = Evnovo.Utils.Instance.ConvertTo(FileGara.Port.Replace("COM", ""), 0)
        StatoStazione = SportIdent.DetectStation(PortID, Trim(FileGara.BaudRate))
        Select Case StatoStazione
            Case StatoStation.PortOpen, StatoStation.NoStation
                Dim msg As String = LM.T(If(StatoStazione = StatoStation.PortOpen, "Porta {0} aperta.", "Nessuna stazione su Porta {0}."), FileGara.Port)
                MsgBox(msg, MsgBoxStyle.Critical, "Obterex Si-Card")
                AddLog(msg, Color.Red.ToArgb, True, False)
                CambiaStato(StatoMessaggio.Errore)
            Case StatoStation.Connect
                blnConnect = True
                bytStato = 2
                AbilitaMenu()
                SiComm.GetSiS_sdata_NewBoard()
                Funzioni.Wait(300)
                AddLog(String.Format("[{0} {1}]", Date.Now.ToShortDateString, Date.Now.ToLongTimeString), Color.Black.ToArgb, True, False)
                AddLog(LM.T("Stazione connessa a {0} bit/s", SportIdent.strBautRate), Color.Blue.ToArgb, True, False)
                If Not SiComm.SiS_ExtendedProtocol AndAlso Not FileGara.UseOldProtocol Then MessageBox.Show(LM.T("Abilitare sulla MasterStation l'Extended protocol, o impostare 'Usa protocollo vecchio' nella configurazione altrimenti le card 8,9,10,11, ecc... non possono essere lette."), LM.T("Connetti"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                CambiaStato(StatoMessaggio.Inserire)
        End Select
    End Sub

    Public Sub ChiudiConnessione()
        Try
            SiComm.PortOpen = False
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex)
        End Try
        bytStato = 1
        AbilitaMenu()
        CambiaStato(StatoMessaggio.Nessuno, LM.T("Connessione Chiusa"))
    End Sub
#End Region

#Region "Help"
    Public Sub MnuHelpAttivazione_Click(sender As Object, e As EventArgs) Handles MnuHelpAttivazione.Click
        Dim frm As New FrmAttivazione
        frm.ShowDialog()
    End Sub

    Public Sub MnuHelpGuida_Click(sender As Object, e As EventArgs) Handles MnuHelpGuida.Click
        Try
            Help.ShowHelp(Me, "Obterex.chm")
        Catch ex As Exception
            MsgBox(LM.T("Errore nella visualizzazione della guida"), MsgBoxStyle.Critical, "Obterex Si-Card")
        End Try
    End Sub

    Public Sub MnuHelpInformazioni_Click(sender As Object, e As EventArgs) Handles MnuHelpInformazioni.Click
        Dim frm As New frmAbout
        frm.ShowDialog()
    End Sub
#End Region

End Class
