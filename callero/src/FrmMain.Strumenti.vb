' Partial FrmMain code gathering helpers that share the form's FileGara, Gara, Impostazioni and
' WebResults state. Athlete edits flow through ModificaDato, which logs them, appends them to the
' race file, saves it and only then may push them to the web server. The port and baud rate combo
' boxes are filled by CaricaPorte and CaricaBaudRate, then synced from FileGara by
' CaricaDatiPortaTB, and their change handlers write the selection back to FileGara. A hidden
' "<path>.lock" sidecar holding the process id is created, checked and removed by the lock
' routines, and the remaining handlers open dialogs, print, or export CSV.
Imports System.IO
Imports Evnovo
Imports Evnovo.Utils
Imports System.Windows.Forms
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports System.Threading
Imports Evnovo.Windows

Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public Enum RxErrore
        RxOK
        RxError
        CrcKO
        RxNAK
        CommandKO
        LenStringKO
    End Enum

    Public Enum SituazioneType
        SituazioneNESSUNA
        SituazioneCLA
        SituazioneMAN
        SituazioneERR
        Annulla
    End Enum

    Public Enum StatoMessaggio
        Nessuno
        Inserire
        Inserita
        Lettura
        Rimuovere
        Errore
    End Enum

    Public Enum StatoStation
        NoStation
        PortOpen
        Connect
    End Enum

    ''' <summary>
    ''' The change is always appended to FileGara.Modifiche and saved, even when no athlete matches
    ''' modifica.Id; only the log line depends on finding the athlete.
    ''' </summary>
    Private Sub ModificaDato(modifica As DatiModifica)
        Dim atleta As DatiAtleta = Gara.Atleti.Item(modifica.Id)
        If atleta IsNot Nothing Then
            Select Case modifica.Tipo
                Case TypeModifica.Callero
                    AddLog(LM.T("Modifica Atleta '{0}' CalleRo: da {1} a {2}", atleta.GetNome, modifica.OldValue, modifica.NewValue), 0, True, False)
                Case TypeModifica.Categoria
                    AddLog(LM.T("Modifica Atleta '{0}' Categoria: da {1} a {2}", atleta.GetNome, modifica.OldValue, modifica.NewValue), 0, True, False)
                Case TypeModifica.Percorso
                    AddLog(LM.T("Modifica Atleta '{0}' Percorso: da {1} a {2}", atleta.GetNome, modifica.OldValue, modifica.NewValue), 0, True, False)
            End Select
        End If
        ' ProgMod counts the recorded modifications and grows by one per call.
        FileGara.Modifiche.Add(modifica)
        FileGara.ProgMod = FileGara.ProgMod + 1
        ' Saving happens before the web server call, so a failing or throwing server cannot lose
        ' the change.
        SalvaFileXML(Impostazioni.UltimoFile)
        ' A new card assignment can create or remove shared cards, so the duplicate list is
        ' reloaded only for this kind of change.
        If modifica.Tipo = TypeModifica.Callero Then
            CaricaCalleRoDoppie()
        End If

        If Impostazioni.AbilitaWebServer Then
            Try
                ' A non-Nothing DatiErrore means the server reported a failure; exceptions are
                ' caught as well, so neither stops the edit flow.
                Dim ris As DatiErrore = Obterex.Net.ORHttpServer.SendUpdateSync(Impostazioni.WebServer, modifica.ToXml)
                If ris IsNot Nothing Then
                    AddLog(LM.T("Errore WebServer : "), Color.Red.ToArgb, True, False)
                    AddLog(ris.Messaggio, Color.Red.ToArgb, True, False)
                End If
            Catch ex As Exception
                AddLog(LM.T("Errore WebServer: "), Color.Red.ToArgb, True, False)
                AddLog(ex.Message, Color.Red.ToArgb, True, False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' A TipoBeep value not handled here leaves abilita False, so no sound plays.
    ''' </summary>
    Private Sub Beep(tipo As TipoBeep)
        Dim fileBeep As String = ""
        Dim internalFile As String = ""
        Dim abilita As Boolean = False
        Select Case tipo
            Case TipoBeep.Noleggio
                fileBeep = Impostazioni.FileBeepRitiro
                abilita = Impostazioni.NotificaNoleggioBeep
                internalFile = "callero.Ritiro.wav"
            Case TipoBeep.NonTrovata
                fileBeep = Impostazioni.FileBeep
                abilita = Impostazioni.NonTrovataBeep
                internalFile = "callero.beep.wav"
            Case TipoBeep.Percorso
                fileBeep = Impostazioni.FileBeepPercorso
                abilita = Impostazioni.BeepPercorso
                internalFile = "callero.Percorso.wav"
        End Select

        If Not abilita Then
            Exit Sub
        End If
        ' When the configured file does not exist, the matching sound embedded in the executable
        ' is used instead; any error is swallowed so a sound problem never interrupts the caller.
        Try
            If System.IO.File.Exists(fileBeep) Then
                Dim player As New System.Media.SoundPlayer(fileBeep)
                player.Play()
            Else
                ' recupero la risorsa XX.MyBeep.wav che è incorporata all'interno dell'eseguibile
                ' come proprietà Build -> Risorsa incorporata
                Dim strReader As Stream = Me.GetType().Assembly.GetManifestResourceStream(internalFile)
                Dim player As New System.Media.SoundPlayer(strReader)
                player.Play()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Builds TestCards from the semicolon separated setting, e.g. "123;456" gives 123 and 456.
    ''' </summary>
    Private Sub CaricaCardsTest()
        TestCards.Clear()
        ' If a conversion throws, the loop stops and the cards already added stay in the list.
        Try
            Dim cards() As String = Split(Impostazioni.TestCards, ";")
            Dim intCard As Integer
            For Each c In cards
                intCard = Utils.Instance.ConvertTo(c)
                TestCards.Add(intCard)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation and requires a configured printer before printing the short ranking.
    ''' </summary>
    Private Sub MnuStampaClassificaAllenamento_Click(sender As Object, e As EventArgs) Handles MnuStampaClassificaAllenamento.Click
        If MessageBox.Show(LM.T("Stampare classifica allenamento?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Exit Sub
        End If
        If FileGara.UsaStampante = False Then
            MessageBox.Show(LM.T("Selezionare una stampante in 'Modifica -> Configurazione...'"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Printer data is loaded here only when the station is not connected.
        If bytStato <> StatoStation.Connect Then
            CaricaDatiStampante()
        End If
        StampaClassificaMini()
    End Sub

    Private Sub mnuRecuperoBackup_Click(sender As Object, e As EventArgs) Handles mnuRecuperoBackup.Click
        Dim frm As New FrmRecuperoBackup
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns False both for a missing athlete and for a category that Gara cannot find.
    ''' </summary>
    Private Function CategoriaLudica(atleta As DatiAtleta) As Boolean
        If atleta Is Nothing Then
            Return False
        End If
        Dim categoria As DatiCategoria = Gara.GetCategoria(atleta.Categoria)
        If categoria Is Nothing Then
            Return False
        End If
        Return categoria.Ludico
    End Function

    ''' <summary>
    ''' The combo box is widened to 230 pixels when descriptive port names are loaded, otherwise 80
    ''' is enough for the bare port name.
    ''' </summary>
    Private Sub CaricaPorte()
        tbCom.Items.Clear()
        tbCom.Items.AddRange(Evnovo.Utils.Instance.GetComPorts(Impostazioni.CaricaNomiCom).ToArray)
        If Impostazioni.CaricaNomiCom Then
            tbCom.Size = New Drawing.Size(230, tbCom.Height)
        Else
            tbCom.Size = New Drawing.Size(80, tbCom.Height)
        End If

    End Sub

    ''' <summary>
    ''' The order matters: index 0 is 4800 and index 1 is 38400, as CaricaDatiPortaTB and
    ''' tbBaudRate_SelectedIndexChanged both assume.
    ''' </summary>
    Private Sub CaricaBaudRate()
        tbBaudRate.Items.Clear()
        tbBaudRate.Items.Add("4800")
        tbBaudRate.Items.Add("38400")
    End Sub

    ''' <summary>
    ''' Must run after CaricaPorte and CaricaBaudRate have filled the lists; a port or baud rate not
    ''' present leaves the current selection unchanged.
    ''' </summary>
    Private Sub CaricaDatiPortaTB()
        If FileGara Is Nothing Then
            Exit Sub
        End If
        For Each cp As ComPort In tbCom.Items
            If cp.PortName = (FileGara.Port) Then
                ' Setting the selection fires tbCom_SelectedIndexChanged, which writes the same
                ' port back to FileGara.
                tbCom.SelectedItem = cp
                Exit For
            End If
        Next
        If FileGara.BaudRate = ("4800") Then
            tbBaudRate.SelectedIndex = 0
        ElseIf FileGara.BaudRate = ("38400") Then
            tbBaudRate.SelectedIndex = 1
        End If
    End Sub

    ''' <summary>
    ''' Ignores selections that are not ComPort items, so FileGara.Port keeps its previous value.
    ''' </summary>
    Private Sub tbCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbCom.SelectedIndexChanged
        If FileGara Is Nothing Then
            Exit Sub
        End If
        Dim cp As ComPort = TryCast(tbCom.SelectedItem, ComPort)
        If cp IsNot Nothing Then
            FileGara.Port = cp.PortName
        End If
    End Sub

    Private Sub tbBaudRate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbBaudRate.SelectedIndexChanged
        If FileGara Is Nothing Then
            Exit Sub
        End If
        ' Index-to-rate mapping mirrors the order used in CaricaBaudRate.
        If tbBaudRate.SelectedIndex = 0 Then
            FileGara.BaudRate = ("4800")
        ElseIf tbBaudRate.SelectedIndex = 1 Then
            FileGara.BaudRate = ("38400")
        End If
    End Sub

#Region "Web"

    ''' <summary>
    ''' May be called from a non-UI thread, so the log write is marshalled onto the form's thread
    ''' with a synchronous Invoke.
    ''' </summary>
    Friend Sub ErrorServer(message As String)
        If InvokeRequired Then
            Dim d As New Obterex.Net.CalleroResults.DErrorServer(AddressOf ErrorServerEx)
            Invoke(d, New Object() {message})
        Else
            ErrorServerEx(message)
        End If
    End Sub

    Private Sub ErrorServerEx(message As String)
        AddLog(LM.T("Errore WebServer: "), Color.Red.ToArgb, True, False)
        AddLog(message, Color.Red.ToArgb, True, False)
    End Sub

    Private Sub mnuWebServer_Click(sender As Object, e As EventArgs) Handles mnuWebServer.Click
        Dim frm As New FrmWebServer(WebResults)
        frm.Show()
    End Sub

    ''' <summary>
    ''' Copies the server address and the send-blocking flag from the settings into WebResults.
    ''' </summary>
    Private Sub InizializzaWebServer()
        WebResults.WebServer = Impostazioni.WebServer
        WebResults.BloccaInvioDatiServer = Impostazioni.BloccaInvioDatiServer
    End Sub

    ''' <summary>
    ''' Writes the current process id into "&lt;path&gt;.lock", overwriting any existing one, e.g.
    ''' "gara.xml" gives "gara.xml.lock", then hides it. Errors are ignored, so the lock may not
    ''' exist afterwards.
    ''' </summary>
    Private Sub LockFile(strPercorso As String)
        Dim lockFileName As String = GetLockFile(strPercorso)
        Try
            Using sw As New StreamWriter(lockFileName, False)
                Dim p As Process = Process.GetCurrentProcess
                sw.Write(p.Id)
            End Using
            Dim lock As New FileInfo(lockFileName)
            lock.Attributes = FileAttributes.Hidden
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing for an empty path or a missing lock file; a failed delete is ignored.
    ''' </summary>
    Private Sub RemoveLock(strPercorso As String)
        If String.IsNullOrEmpty(strPercorso) Then
            Exit Sub
        End If
        Dim lockFileName As String = GetLockFile(strPercorso)
        If Not System.IO.File.Exists(lockFileName) Then
            Exit Sub
        End If
        Try
            System.IO.File.Delete(lockFileName)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Only tests whether the lock file exists; the stored process id is not checked.
    ''' </summary>
    Private Function IsLockFile(strPercorso As String) As Boolean
        Dim lockFileName As String = GetLockFile(strPercorso)
        Return System.IO.File.Exists(lockFileName)
    End Function

    Private Function GetLockFile(strPercorso As String) As String
        Return String.Format("{0}.lock", strPercorso)
    End Function


#End Region

    ''' <summary>
    ''' Resolves a card shared by several athletes: returns an athlete only when two or more share
    ''' the card and exactly one has a course that PercorsoValido accepts for the punches. E.g.
    ''' three athletes on card 12345 with only the second's course valid returns the second; two
    ''' valid courses, or a card held by zero or one athlete, returns Nothing.
    ''' </summary>
    Private Function GetAtletaDaCalleroDoppia(tempi As DatiSITempi) As DatiAtleta
        Dim atleti As New List(Of DatiAtleta)
        If Gara Is Nothing Then
            Return Nothing
        End If
        For Each atleta As DatiAtleta In Gara.Atleti.Values
            If atleta.CalleRo = tempi.Callero Then
                atleti.Add(atleta)
            End If
        Next
        If atleti.Count <= 0 Then
            Return Nothing
        End If
        If atleti.Count = 1 Then
            Return Nothing
        End If
        Dim oks As Integer = 0
        Dim atletaOk As DatiAtleta = Nothing
        For Each atleta As DatiAtleta In atleti
            Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
            If Gara.PercorsoValido(percorso, tempi) Then
                oks = oks + 1
                atletaOk = atleta
            End If
        Next
        If oks = 1 Then
            Return atletaOk
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds download data for an athlete already registered, copying only the identity and
    ''' category fields.
    ''' </summary>
    Private Function CreaDatiScarico(atleta As DatiAtleta) As DatiScarico
        Dim dati As New DatiScarico()
        dati.GiaIscritto = True
        dati.MyId = atleta.MyId
        dati.Nome = atleta.Nome
        dati.Cognome = atleta.Cognome
        dati.Categoria = atleta.Categoria
        Return dati
    End Function

    Private Sub mnuModificaPercorso_Click(sender As Object, e As EventArgs) Handles mnuModificaPercorso.Click
        Dim strCalleRo As String
        strCalleRo = InputBox(LM.T("Inserire codice si-card."), LM.T("Modifica percorso"))
        If String.IsNullOrEmpty(strCalleRo) Then
            Exit Sub
        End If

        ' Text that cannot be converted becomes 0, which is then looked up like any other card
        ' number.
        Dim sc As Integer = Utils.Instance.ConvertTo(strCalleRo, 0)
        Dim atleta As DatiAtleta = FindIndexAtleta(sc)
        If atleta Is Nothing Then
            MessageBox.Show(LM.T("Nessun atleta associato a questa callero"), LM.T("Modifica percorso"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ModificaPercorso(atleta, Nothing)
    End Sub

    Private Sub mnuDebugStressWebServer_Click(sender As Object, e As EventArgs) Handles mnuDebugStressWebServer.Click
        Dim frm As New frmTestWebServer(FileGara, WebResults)
        frm.Show()
    End Sub

    Private Sub mnuUtilitaCopieFile_Click(sender As Object, e As EventArgs) Handles mnuUtilitaCopieFile.Click
        Dim frm As New FrmCopiaFile(FileGara)
        frm.ShowDialog()
    End Sub

    Private Sub TraduzioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TraduzioniToolStripMenuItem.Click
        Dim frm As New FrmUtilitaTraduzioni
        frm.ShowDialog()
    End Sub

    Private Sub mnuOpzioniLanguage_Click(sender As Object, e As EventArgs) Handles mnuOpzioniLanguage.Click
        ' The language setting is compared before and after the dialog, and the restart notice
        ' appears only when it actually changed.
        Dim prev As String = Obterex.Langs.LangConfig.Instance.CurrentConfiguration.Program
        Dim frm As New FrmLingua
        Dim ris As Integer = frm.ShowDialog
        ' A dialog closed with DialogResult.None counts as no change.
        If ris = DialogResult.None Then
            Exit Sub
        End If
        Dim current As String = Obterex.Langs.LangConfig.Instance.CurrentConfiguration.Program
        If (prev = current) Then
            Exit Sub
        End If
        MessageBox.Show(LM.T("Chiudere e riaprire il programma per rendere effettive le modifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub mnuEsportaCSV_Click(sender As Object, e As EventArgs) Handles mnuEsportaCSV.Click
        Dim sfd As New SaveFileDialog
        sfd.Filter = LM.T("File Sportident CSV (*.csv)|*.csv")
        If sfd.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If
        Try
            ' Any export failure is shown in an error dialog with the exception details instead of
            ' propagating.
            ExportCSV.Instance.ExportFile(sfd.FileName, FileGara, Nothing)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore esportazione file CSV file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

End Class
