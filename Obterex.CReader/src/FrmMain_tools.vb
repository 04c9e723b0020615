' Helper routines for the main reader window, compiled only when OrbitaWin is defined. They record
' athlete edits, play sound alerts, bind the serial port and baud choices to FileGara, and manage
' lock files beside a race file. They also resolve cards shared by several athletes, check
' rentals, verify training courses and drive the print and tool menus. FileGara holds the
' session's settings and reads, while Gara is the loaded race file and may be Nothing until
' ApriFileObterex runs, so printing goes through CheckGara first. Server error callbacks are
' marshalled onto the UI thread with Invoke before they are logged.
#If OrbitaWin Then
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Evnovo
Imports Evnovo.Nations
Imports Evnovo.Vb
Imports Obterex.ButtonsTraduction
Imports Obterex.Configurazione
Imports Obterex.Engine
Imports Obterex.Engine.Atleti
Imports Obterex.Engine.Dati
Imports Obterex.Engine.DispositiviAggiuntivi
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Exceptions
Imports Obterex.Engine.Net
Imports Obterex.Engine.Plugin.License
Imports Obterex.Engine.UI
Imports Obterex.Engine.Utils
Imports Obterex.Langs
Imports Obterex.LearnJoy
Imports Obterex.Net
Imports Obterex.Net.Sfr
Imports Obterex.Net.Callero
#If USA_Printer Then
Imports Obterex.UsaPrinter
#End If
Imports OrbitaTsLib
Imports OrbitaTsLib.Enums
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

#If SfrLibreria Then
Imports SFR_U5_Reader
#End If

Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Public Enum StatoStation
        NoStation = 0
        PortOpen = 1
        Connect = 2
    End Enum
    Public Enum StatoMessaggio
        Nessuno = 0
        Inserire = 1
        Inserita = 2
        Lettura = 3
        Rimuovere = 4
        Errore = 5
    End Enum

    ''' <summary>
    ''' The numeric order matters: mnuGaraNote_Click compares Stato with less-than, so FileNonAperto
    ''' &lt; FileAperto &lt; Connesso must hold.
    ''' </summary>
    Public Enum ReaderStato
        FileNonAperto = 0
        FileAperto = 1
        Connesso = 2
    End Enum

    ''' <summary>
    ''' Only RxOK is set explicitly; the rest are numbered on from it, 1 through 5, in the order
    ''' listed.
    ''' </summary>
    Public Enum RxErrore
        RxOK = 0
        RxError
        CrcKO
        RxNAK
        CommandKO
        LenStringKO
    End Enum

    ''' <summary>
    ''' Logs a readable line only when the athlete id is found in Gara.Atleti. The modification is
    ''' still appended, saved and sent even when no athlete matches.
    ''' </summary>
    Private Sub ModificaDato(modifica As DatiModifica)
        Dim nAtleta = Gara.Atleti.Item(modifica.Id)
        If nAtleta IsNot Nothing Then
            Select Case modifica.Tipo
                Case TypeModifica.CalleRo
                    AddLog(LM.T("Modifica Atleta '{0}' Card: da {1} a {2}", nAtleta.GetNome, modifica.OldValue, modifica.NewValue))
                Case TypeModifica.Categoria
                    AddLog(LM.T("Modifica Atleta '{0}' Categoria: da {1} a {2}", nAtleta.GetNome, modifica.OldValue, modifica.NewValue))
                Case TypeModifica.Percorso
                    AddLog(LM.T("Modifica Atleta '{0}' Percorso: da {1} a {2}", nAtleta.GetNome, modifica.OldValue, modifica.NewValue))
            End Select
        End If


        ' Appending and bumping ProgMod before SalvaFileXML makes the saved file already contain
        ' this change and its new progressive counter.
        FileGara.Modifiche.Add(modifica)
        FileGara.ProgMod += 1

        SalvaFileXML(Impostazioni.UltimoFile)

        ' A card change can create or remove a shared card number, so the duplicate-card list is
        ' rebuilt only for this type.
        If modifica.Tipo = TypeModifica.CalleRo Then
            CaricaCalleRoDoppie()
        End If

        ' The push is synchronous and runs after the local save, so a server error or exception is
        ' only logged and the change stays recorded locally.
        If Impostazioni.AbilitaWebServer Then
            Try
                Dim Errore As DatiErrore = ORHttpServer.SendUpdateSync(Impostazioni.WebServer, modifica.ToXml())
                If Errore IsNot Nothing Then
                    AddLog(LM.T("Errore WebServer : "), Color.Red.ToArgb)
                    AddLog(Errore.Messaggio, Color.Red.ToArgb)
                End If
            Catch ex As Exception
                AddLog(LM.T("Errore WebServer: "), Color.Red.ToArgb)
                AddLog(ex.Message, Color.Red.ToArgb)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Each beep type picks three things: a user sound file, the setting that enables it and an
    ''' embedded resource name used as fallback.
    ''' </summary>
    Private Sub Beep(tipo As TipoBeep)
        Dim fileSuono As String = ""
        Dim res As String = ""
        Dim abilitazione As Boolean = False
        Select Case tipo
            Case TipoBeep.Noleggio
                fileSuono = Impostazioni.FileBeepRitiro
                abilitazione = Impostazioni.NotificaNoleggioBeep
                res = "Obterex.CReader.Ritiro.wav"
            Case TipoBeep.NonTrovata
                fileSuono = Impostazioni.FileBeep
                abilitazione = Impostazioni.NonTrovataBeep
                res = "Obterex.CReader.beep.wav"
            Case TipoBeep.Percorso
                fileSuono = Impostazioni.FileBeepPercorso
                abilitazione = Impostazioni.BeepPercorso
                res = "Obterex.CReader.Percorso.wav"
            Case TipoBeep.Noleggio2
                fileSuono = Impostazioni.Noleggio2File
                abilitazione = Impostazioni.Noleggio2Beep
                res = "Obterex.CReader.Ritiro2.wav"
        End Select
        ' A disabled alert exits here, and so does any TipoBeep value not listed above, because
        ' abilitazione stays False for it.
        If Not abilitazione Then
            Exit Sub
        End If

        Try
            ' A configured file that exists on disk wins; otherwise the wav embedded in the
            ' assembly is played. Play does not wait for the sound to finish, and any playback
            ' error is ignored.
            If File.Exists(fileSuono) Then
                Dim sndPlayer = New System.Media.SoundPlayer(fileSuono)
                sndPlayer.Play()
            Else
                Dim st = Me.GetType.Assembly.GetManifestResourceStream(res)
                Dim sndPlayer = New System.Media.SoundPlayer(st)
                sndPlayer.Play()
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds TestCards from the semicolon-separated setting. The list is cleared first, and an
    ''' exception stops the loop, keeping the cards converted before it.
    ''' </summary>
    Private Sub CaricaCardsTest()
        TestCards.Clear()
        Try
            Dim cards As String() = Split(Impostazioni.TestCards, ";")
            For Each s As String In cards
                Dim i As Integer = Evnovo.Utils.Instance.ConvertTo(s)
                TestCards.Add(i)
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Asks for confirmation, requires a configured printer, and loads printer data itself when the
    ''' reader is not connected before printing the training ranking.
    ''' </summary>
    Private Sub MnuStampaClassificaAllenamento_Click(sender As Object, e As EventArgs) Handles MnuStampaClassificaAllenamento.Click

        If MessageBox.Show(LM.T("Stampare classifica allenamento?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            If Not FileGara.UsaStampante Then
                MessageBox.Show(LM.T("Selezionare una stampante in 'Modifica -> Configurazione...'"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            If Stato <> ReaderStato.Connesso Then
                CaricaDatiStampante()

            End If

            Dim stampa As New Obterex.CReader.StampaSplit

            stampa.StampaClassifica(PrinterSettings, FileGara)
        End If
    End Sub

    Private Sub mnuRecuperoBackup_Click(sender As Object, e As EventArgs) Handles mnuRecuperoBackup.Click
        Dim frm As New FrmRecuperoBackup
        frm.ShowDialog()

    End Sub

    ''' <summary>
    ''' True only when both the athlete and its category exist and the category is flagged Ludico; a
    ''' missing athlete or category counts as not ludico.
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
    ''' When port names are loaded the combo is widened to 230 pixels so the longer text fits; bare
    ''' port names use 80.
    ''' </summary>
    Private Sub CaricaPorte()
        tbCom.Items.Clear()
        '///--- Prendo lista porte
        tbCom.Items.AddRange(Evnovo.Utils.Instance.GetComPorts(Impostazioni.CaricaNomiCom).ToArray)
        If Impostazioni.CaricaNomiCom Then
            tbCom.Size = New Size(230, tbCom.Height)
        Else
            tbCom.Size = New Size(80, tbCom.Height)
        End If

    End Sub

    ''' <summary>
    ''' Index 0 is 4800 and index 1 is 38400. CaricaDatiPortaTB and tbBaudRate_SelectedIndexChanged
    ''' both depend on this exact order.
    ''' </summary>
    Private Sub CaricaBaudRate()
        tbBaudRate.Items.Clear()
        tbBaudRate.Items.Add("4800")
        tbBaudRate.Items.Add("38400")
    End Sub
    ''' <summary>
    ''' Selecting items here fires the SelectedIndexChanged handlers, which write the same values
    ''' back into FileGara. A baud rate other than the two listed leaves the baud selection
    ''' unchanged.
    ''' </summary>
    Private Sub CaricaDatiPortaTB()
        If FileGara Is Nothing Then
            Exit Sub
        End If
        '/// Carico dati porta
        For Each p As ComPort In tbCom.Items
            If p.PortName = FileGara.Port Then
                tbCom.SelectedItem = p
                Exit For
            End If
        Next

        If FileGara.BaudRate = "4800" Then
            tbBaudRate.SelectedIndex = 0
        ElseIf FileGara.BaudRate = "38400" Then
            tbBaudRate.SelectedIndex = 1
        End If
    End Sub

    Private Sub tbCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbCom.SelectedIndexChanged
        If FileGara Is Nothing Then
            Exit Sub
        End If
        ' TryCast guards against a selection that is not a ComPort, so FileGara.Port is only
        ' overwritten with a real port name.
        Dim p As ComPort = TryCast(tbCom.SelectedItem, ComPort)
        If p Is Nothing Then
            Exit Sub
        End If
        FileGara.Port = p.PortName
    End Sub

    Private Sub tbBaudRate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbBaudRate.SelectedIndexChanged
        If FileGara Is Nothing Then
            Exit Sub
        End If
        If tbBaudRate.SelectedIndex = 0 Then
            FileGara.BaudRate = "4800"
        ElseIf tbBaudRate.SelectedIndex = 1 Then
            FileGara.BaudRate = "38400"
        End If
    End Sub

    ''' <summary>
    ''' Can be called from a non-UI thread. Invoke runs ErrorServerEx on the form's thread and
    ''' blocks the caller until the log lines are added.
    ''' </summary>
    Friend Sub ErrorServer(message As String)
        If InvokeRequired Then
            Dim d As New CalleroResults.DErrorServer(AddressOf ErrorServerEx)
            Invoke(d, New Object() {message})
        Else
            ErrorServerEx(message)
        End If
    End Sub

    Private Sub ErrorServerEx(message As String)
        AddLog(LM.T("Errore WebServer: "), Color.Red.ToArgb)
        AddLog(message, Color.Red.ToArgb)
    End Sub

    ''' <summary>
    ''' Same marshalling pattern as ErrorServer, but for Sirap errors, with its own log prefix.
    ''' </summary>
    Friend Sub ErrorSirap(message As String)
        If InvokeRequired Then
            Dim d As New Sirap.DErrorServer(AddressOf ErrorSirapEx)
            Invoke(d, New Object() {message})
        Else
            ErrorSirapEx(message)
        End If
    End Sub

    Private Sub ErrorSirapEx(message As String)
        AddLog(LM.T("Errore Sirap") & ": ", Color.Red.ToArgb)
        AddLog(message, Color.Red.ToArgb)
    End Sub
    Private Sub mnuWebServer_Click(sender As Object, e As EventArgs) Handles mnuWebServer.Click
        Dim f As New FrmWebServer(WebResults)
        f.Show()

    End Sub

    ''' <summary>
    ''' Copies the web server address and send-block flag into the shared WebResults and drops any
    ''' existing Sirap instance.
    ''' </summary>
    Private Sub InizializzaWebServer()
        WebResults.WebServer = Impostazioni.WebServer
        WebResults.BloccaInvioDatiServer = Impostazioni.BloccaInvioDatiServer

        Sirap = Nothing

    End Sub

    ''' <summary>
    ''' Writes the current process id into a hidden "&lt;path&gt;.lock" file. Any I/O error is
    ''' swallowed, so a failed lock is silent.
    ''' </summary>
    Private Sub LockFile(strPercorso As String)
        Dim fileLock As String = GetLockFile(strPercorso)
        Try
            Using oWrite As New StreamWriter(fileLock, False)
                Dim cur As Process = Process.GetCurrentProcess
                oWrite.Write(cur.Id)
            End Using
            Dim oFile As New FileInfo(fileLock)
            oFile.Attributes = FileAttributes.Hidden
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' An empty path or a missing lock file is a no-op, and a delete error is ignored.
    ''' </summary>
    Private Sub RemoveLock(strPercorso As String)
        If String.IsNullOrEmpty(strPercorso) Then
            Exit Sub
        End If
        Dim fileLock As String = GetLockFile(strPercorso)
        If Not File.Exists(fileLock) Then
            Exit Sub
        End If
        Try
            File.Delete(fileLock)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Reports only whether the lock file exists; the process id stored inside is not read.
    ''' </summary>
    Private Function IsLockFile(strPercorso As String) As Boolean
        Dim fileLock As String = GetLockFile(strPercorso)
        Return File.Exists(fileLock)
    End Function

    ''' <summary>
    ''' For example, "gara.xml" becomes "gara.xml.lock"; all three lock routines derive the name
    ''' this way.
    ''' </summary>
    Private Function GetLockFile(strPercorso As String) As String
        Return String.Format("{0}.lock", strPercorso)
    End Function


    ''' <summary>
    ''' Picks one athlete among those sharing the card in tempi. A card held by nobody or by a
    ''' single athlete returns Nothing here. With two or more, each must be on a different course,
    ''' and exactly one of those courses must validate against the punches.
    ''' </summary>
    Private Function GetAtletaDaCalleroDoppia(tempi As DatiSITempi) As DatiAtleta
        Dim lista As New List(Of DatiAtleta)
        If Gara Is Nothing Then
            Return Nothing
        End If
        For Each atlt As DatiAtleta In Gara.Atleti.Values
            If atlt.CalleRo = tempi.Callero Then
                lista.Add(atlt)
            End If
        Next
        If lista.Count <= 0 Then
            Return Nothing
        End If

        ' For example, if athletes A and B share a card, A is on course 1 and B on course 2, and
        ' only course 1 validates, A is returned. If both courses validate or neither does, the
        ' result is Nothing.
        If lista.Count = 1 Then
            Return Nothing
        End If
        '/// Possibili due Atleti. 
        '/// Funzione gestita per callero doppie di percorso e di categoria diversa
        Dim iPercorsoValidi As Integer = 0
        Dim rs As DatiAtleta = Nothing
        Dim lPercorsi As New List(Of DatiPercorso)
        For Each atlt As DatiAtleta In lista
            Dim percorso As DatiPercorso = Gara.GetPercorso(atlt)
            ' Two holders on the same course, as judged by Contains, cannot be told apart by
            ' course check, so the lookup gives up immediately.
            If lPercorsi.Contains(percorso) Then
                '/// Percorso gia Ritirato. Il secondo non v apresio in considerazione
                Return Nothing
            End If
            lPercorsi.Add(percorso)
            '/// Verifico se il percorso è fatto correttamente
            If Gara.PercorsoValido(percorso, tempi) Then
                iPercorsoValidi += 1
                rs = atlt
            End If
        Next
        If iPercorsoValidi = 1 Then
            Return rs
        End If
        Return Nothing

    End Function
    ''' <summary>
    ''' Builds a download record for an athlete already in the race: GiaIscritto is set, and the id,
    ''' names and category are copied over.
    ''' </summary>
    Private Function CreaDatiScarico(atleta As DatiAtleta) As DatiScarico
        Dim rs As New DatiScarico
        rs.GiaIscritto = True
        rs.MyId = atleta.MyId
        rs.Nome = atleta.Nome
        rs.Cognome = atleta.Cognome
        rs.Categoria = atleta.Categoria
        Return rs
    End Function
    ''' <summary>
    ''' Asks for a card number and opens the race file first if one is configured but not yet
    ''' loaded; an open failure is shown and aborts.
    ''' </summary>
    Private Sub mnuModificaPercorso_Click(sender As Object, e As EventArgs) Handles mnuModificaPercorso.Click
        Dim nCard As String = InputBox(LM.T("Inserire codice card."), LM.T("Modifica Percorso"))
        If String.IsNullOrEmpty(nCard) Then
            Exit Sub
        End If
        '/// Testo se è aperto il file della gara
        If FileGara.UsaFileObterex Then
            If Gara Is Nothing Then
                '/// Apro il file della gara
                Try
                    ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End Try
            End If
        End If

        ' Text that does not convert is passed to ConvertTo with 0 as the fallback, then the
        ' athlete is looked up by that number.
        Dim card As Integer = Evnovo.Utils.Instance.ConvertTo(nCard, 0)
        Dim atleta As DatiAtleta = FindIndexAtleta(card)
        If atleta Is Nothing Then
            MessageBox.Show(LM.T("Nessun atleta associato a questa card"), LM.T("Modifica Percorso"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        ModificaPercorso(atleta, Nothing)

    End Sub

    Private Sub mnuDebugStressWebServer_Click(sender As Object, e As EventArgs) Handles mnuDebugStressWebServer.Click
        Dim f As New frmTestWebServer(FileGara, WebResults)
        f.Show()
    End Sub

    Private Sub mnuUtilitaCopieFile_Click(sender As Object, e As EventArgs) Handles mnuUtilitaCopieFile.Click
        Dim frm As New FrmCopiaFile(FileGara)
        frm.ShowDialog()
    End Sub

    Private Sub TraduzioniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TraduzioniToolStripMenuItem.Click
        Dim Frm As New FrmUtilitaTraduzioni
        Frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The language setting is read before and after the dialog; a changed program language only
    ''' takes effect after a restart, hence the message.
    ''' </summary>
    Private Sub mnuOpzioniLanguage_Click(sender As Object, e As EventArgs) Handles mnuOpzioniLanguage.Click
        Dim current As String = LangConfig.Instance.CurrentConfiguration.Program
        Dim frm As New FrmLingua()
        If frm.ShowDialog <> DialogResult.None Then
            If current <> LangConfig.Instance.CurrentConfiguration.Program Then
                MessageBox.Show(LM.T("Chiudere e riaprire il programma per rendere effettive le modifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub mnuAttivazioneModuli_Click(sender As Object, e As EventArgs) Handles mnuAttivazioneModuli.Click
        Dim f As New FrmAttivazioneModulo()
        f.Show()
    End Sub

    Private Sub mnuRicaricaCardSFR_Click(sender As Object, e As EventArgs) Handles mnuRicaricaCardSFR.Click
        LeggiCardSFR()
    End Sub

    ''' <summary>
    ''' Checked in order. An athlete with Noleggio0 while the rental beep is enabled returns False
    ''' before anything else. Otherwise True means one of rentals 1 to 3 is set on both the athlete
    ''' and the settings. For example, Noleggio0 plus Noleggio2 with NotificaNoleggioBeep on gives
    ''' False; with it off and Impostazioni.Noleggio2 on, it gives True.
    ''' </summary>
    Private Function BeepNoleggio2(atleta As DatiAtleta) As Boolean
        If atleta.Noleggio0 Then
            If Impostazioni.NotificaNoleggioBeep Then
                Return False
            End If
        End If
        If atleta.Noleggio1 Then
            If Impostazioni.Noleggio1 Then
                Return True
            End If
        End If
        If atleta.Noleggio2 Then
            If Impostazioni.Noleggio2 Then
                Return True
            End If
        End If
        If atleta.Noleggio3 Then
            If Impostazioni.Noleggio3 Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Returns the first rental index, testing 1, 2 and 3 in that order, that is flagged on both
    ''' the athlete and the settings. It returns 0 when check is False or nothing matches. For
    ''' example, an athlete with rentals 2 and 3, both enabled, gives 2.
    ''' </summary>
    Private Function CheckNoleggio2(atleta As DatiAtleta, check As Boolean) As Integer
        If Not check Then
            Return 0
        End If
        If atleta.Noleggio1 Then
            If Impostazioni.Noleggio1 Then
                If check Then
                    Return 1
                End If
            End If
        End If
        If atleta.Noleggio2 Then
            If Impostazioni.Noleggio2 Then
                If check Then
                    Return 2
                End If
            End If
        End If
        If atleta.Noleggio3 Then
            If Impostazioni.Noleggio3 Then
                If check Then
                    Return 3
                End If
            End If
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Checks the read against each course in FileSymbols.Courses and takes the first that
    ''' validates. The result is logged in green or orange, and unless the session is log-only, a
    ''' single verification window is shown.
    ''' </summary>
    Private Sub CheckAllenamento(tempi As DatiSITempi)
        Dim ok As Boolean = False
        Dim namePercorso As String = ""
        For Each dati As DatiPercorsoLista In FileSymbols.Courses
            If dati.CheckValidCourse(FileSymbols.Points, tempi) Then
                ok = True
                namePercorso = dati.Name
                Exit For
            End If
        Next
        Dim t As String = Obterex.Engine.Utils.Instance.TsToString(tempi.TempoFinale)
        Dim sLog As String = LM.T("Card") & ": " & tempi.Callero.ToString & " " & LM.T("Tempo") & ": " & t
        If ok Then
            AddLog(LM.T("Percorso {0}", namePercorso) & " OK - " & sLog, Color.DarkGreen)
        Else
            AddLog(LM.T("Percorso") & " KO - " & sLog, Color.DarkOrange)
        End If

        If FileGara.AllenamentoSoloLog Then
            Return
        End If
        ' The window is created lazily and reused. FormVerificaClosed clears the reference, so the
        ' next read after the user closes it opens a fresh one.
        If FormVerifica Is Nothing Then
            FormVerifica = New FrmVerificaPercorso()
            AddHandler FormVerifica.FormClosed, AddressOf FormVerificaClosed
            FormVerifica.Show()
        End If
        ' When no course matched, "KO" is shown in place of a course name.
        FormVerifica.UpdatePercorso(ok, CStr(IIf(ok, namePercorso, "KO")), t)
    End Sub
    Private Sub FormVerificaClosed(sender As Object, e As EventArgs)
        FormVerifica = Nothing
    End Sub
    ''' <summary>
    ''' Loads the course file, then runs CheckAllenamento on the first enabled read of each listed
    ''' card. It waits three seconds between cards without freezing the UI. A card with no enabled
    ''' read ends the whole run at that point.
    ''' </summary>
    Private Async Sub TestPercorsiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestPercorsiToolStripMenuItem.Click
        '/// Carico il file percorsi
        ApriFileSymbols(FileGara.FilePercorsi)

        Dim d As New List(Of Integer)
        d.Add(2084613)
        d.Add(8644460)
        d.Add(6637)
        d.Add(7204774)

        For Each iCard In d
            Dim tempi As DatiSITempi = Nothing
            For Each dato As DatiSITempi In FileGara.Dati
                If dato.Callero = iCard AndAlso dato.Disable = False Then
                    tempi = dato
                    Exit For
                End If
            Next
            If tempi Is Nothing Then
                Return
            End If

            CheckAllenamento(tempi)
            Await System.Threading.Tasks.Task.Delay(3000)
        Next

    End Sub

    ''' <summary>
    ''' Prerequisites are checked in order: race file in use, 8 cm format, optional reload, then a
    ''' printer. The last argument is True when the 80 mm mini format is off.
    ''' </summary>
    Private Sub StampaClassifiche(categoria As DatiCategoria, podio As Boolean)
        If FileGara.UsaFileObterex = False Then
            MessageBox.Show(LM.T("File gara non selezionato"), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If Not Impostazioni.StampaMini AndAlso Not Impostazioni.StampaMini80 Then
            MessageBox.Show(LM.T("Stampa disponibile solo in formato 8cm"), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim result = MessageBox.Show(LM.T("Ricaricare file gara?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Not CheckGara((result = DialogResult.Yes)) Then
            Return
        End If
        If Not FileGara.UsaStampante Then
            MessageBox.Show(LM.T("Selezionare una stampante in 'Modifica -> Configurazione...'"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Print images are rebuilt only when RefreshImmagini flags them as stale, before
        ' StampaClassifiche uses imgLogo.
        If RefreshImmagini Then
            CreaImmaginiStampa()
        End If
        Dim s As New StampaClassifiche
        s.Stampa(Gara, PrinterSettings, Impostazioni, categoria, podio, imgLogo, Not Impostazioni.StampaMini80)
    End Sub
    ''' <summary>
    ''' Nothing as the category with podio False asks for the full ranking; the podium menu passes
    ''' True instead.
    ''' </summary>
    Private Sub MnuStampaClassifiche_Click(sender As Object, e As EventArgs) Handles MnuStampaClassifiche.Click
        StampaClassifiche(Nothing, False)
    End Sub

    Private Sub mnuStampaClassifichePodio_Click(sender As Object, e As EventArgs) Handles mnuStampaClassifichePodio.Click
        StampaClassifiche(Nothing, True)
    End Sub

    ''' <summary>
    ''' Loads the race file when none is loaded or a reload is requested. An open error is shown and
    ''' yields False. When no race file is configured, it returns True without loading anything, so
    ''' Gara may still be Nothing.
    ''' </summary>
    Private Function CheckGara(ricarica As Boolean) As Boolean
        '/// Testo se è aperto il file della gara
        If FileGara.UsaFileObterex Then
            If Gara Is Nothing OrElse ricarica Then
                '/// Apro il file della gara
                Try
                    ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End Try
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Makes sure Gara is loaded without forcing a reload, because the category selector needs it
    ''' to list the categories.
    ''' </summary>
    Private Sub mnuStampaClassificheCategoria_Click(sender As Object, e As EventArgs) Handles mnuStampaClassificheCategoria.Click
        If Not CheckGara(False) Then
            Exit Sub
        End If
        Dim frm As New frmSelectCategoria(Gara)
        If frm.ShowDialog = DialogResult.OK Then
            StampaClassifiche(frm.Categoria, False)
        End If
    End Sub

    ''' <summary>
    ''' Keeps at most one monitor window. It is created on first use, and the FormClosed handler
    ''' clears the reference so a later click builds a new one.
    ''' </summary>
    Private Sub mnuUtilitaMostraMonitor_Click(sender As Object, e As EventArgs) Handles mnuUtilitaMostraMonitor.Click
        If Monitor Is Nothing Then
            Monitor = New frmMonitor()
            AddHandler Monitor.FormClosed, Sub()
                                               OnMonitorClose()
                                           End Sub
        End If
        Monitor.Show()
    End Sub
    ''' <summary>
    ''' Setting Monitor to Nothing is what lets mnuUtilitaMostraMonitor_Click create a new window
    ''' after this one has closed.
    ''' </summary>
    Private Sub OnMonitorClose()
        RemoveHandler Monitor.FormClosed, Sub()
                                              OnMonitorClose()
                                          End Sub
        Monitor = Nothing
    End Sub

    Private Sub tbMonitor_Click(sender As Object, e As EventArgs) Handles tbMonitor.Click
        mnuUtilitaMostraMonitor_Click(Nothing, Nothing)
    End Sub

    Private Sub mnuGaraNote_Click(sender As Object, e As EventArgs) Handles mnuGaraNote.Click
        ' Relies on the ReaderStato order: notes open only once a file is open or the reader is
        ' connected, and they use the last athlete read.
        If Stato < ReaderStato.FileAperto Then
            Exit Sub
        End If
        Dim f As New frmNote(LastAtleta, Impostazioni.UltimoFile)
        f.Show()
    End Sub

    ''' <summary>
    ''' Same single-instance pattern as the monitor: the punch-check window is built from FileGara
    ''' on first use and forgotten when it closes.
    ''' </summary>
    Private Sub mnuUtilitaControlloPunzonature_Click(sender As Object, e As EventArgs) Handles mnuUtilitaControlloPunzonature.Click
        If FrmScarico Is Nothing Then
            FrmScarico = New FrmScarico(FileGara)
            AddHandler FrmScarico.FormClosed, Sub()
                                                  OnFrmScaricoClose()
                                              End Sub
        End If
        FrmScarico.Show()
    End Sub
    Private Sub OnFrmScaricoClose()
        RemoveHandler FrmScarico.FormClosed, Sub()
                                                 OnFrmScaricoClose()
                                             End Sub
        FrmScarico = Nothing
    End Sub

End Class
#End If
