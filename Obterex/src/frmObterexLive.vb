' A WinForms window that periodically publishes the current race (`Gara`) to a live-results web
' service. Start validates the inputs and then runs `Timer_Tick` once. Each tick first
' synchronises the race file through `frmMain`. It then uploads JSON or IOF exports through
' `SendFile` and can download a start list through `ImportaFileInternet`. Uploads and downloads
' are asynchronous, and their completion handlers update `lblStatus` or append to the shared
' `ListaErroriStart` error list, which `FrmLog` displays.
Imports System.IO
Imports System.Net
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Exports
Imports Evnovo.Utils

Public Class frmObterexLive

    Private Sub cmdStart_Click(sender As System.Object, e As System.EventArgs) Handles cmdStart.Click

        If String.IsNullOrEmpty(txtEvento.Text) Then
            MessageBox.Show(LM.T("Inserire un numero di evento"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If String.IsNullOrEmpty(txtPassword.Text) Then
            MessageBox.Show(LM.T("Inserire password"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A slave instance that updates manually is refused, so automatic update mode must be set
        ' before live publishing can start.
        If frmMain.Instance.Slave AndAlso MyEngine.Instance.Opzioni.ModalitaSlaveManuale Then
            MessageBox.Show(LM.T("Impostare modalità aggiornamento in automatico"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        cmdStart.Enabled = False
        cmdStop.Enabled = True
        txtEvento.Enabled = False
        UDTimer.Enabled = False

        ' The interval is set in seconds on `UDTimer`, so a value of 30 gives a 30000 ms interval.
        ' `Timer_Tick` is then called directly so the first upload happens at once, and its
        ' closing `Timer.Enabled = True` starts the periodic timer.
        Timer.Interval = CInt(UDTimer.Value * 1000)
        Timer_Tick(Nothing, Nothing)
    End Sub

    Private Sub cmdStop_Click(sender As System.Object, e As System.EventArgs) Handles cmdStop.Click
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        txtEvento.Enabled = True
        UDTimer.Enabled = True

        Timer.Enabled = False
    End Sub

    Private Sub Timer_Tick(sender As System.Object, e As System.EventArgs) Handles Timer.Tick
        ' The timer is stopped while a tick works, so ticks cannot pile up. Every exit path that
        ' should keep the cycle going re-enables it.
        Timer.Enabled = False
        Try
            ' If the race file cannot be synchronised, or synchronising throws, nothing is
            ' uploaded on this tick and the next tick tries again.
            If Not frmMain.Instance.SincronizzaFile() Then
                lblStatus.Text = LM.T("Sincronizazione file gara non riuscita")
                lblStatus.ForeColor = Color.DarkRed
                Timer.Enabled = True
                Exit Sub
            End If
        Catch ex As Exception
            lblStatus.Text = LM.T("Errore sincronizazione file: {0}", ex.Message)
            lblStatus.ForeColor = Color.DarkRed
            Timer.Enabled = True
            Exit Sub
        End Try
        ' Classifications (type 2) are sent on every tick, and radio-point passages (type 3) only
        ' when the checkbox is ticked.
        SendFile(txtEvento.Text, txtPassword.Text, 2)
        If chkPuntoRadio.Checked Then SendFile(txtEvento.Text, txtPassword.Text, 3)
        If chkSyncObterexStart.Checked Then
            ' The IOF start list is uploaded only when the race flags it as changed, and the flag
            ' is then cleared. The start-list CSV download below runs on every tick while sync is
            ' enabled.
            If Gara.UpdateObterexStart Then
                SendFile(txtEvento.Text, txtPassword.Text, 4)
                Gara.UpdateObterexStart = False
            End If
            ImportaFileInternet(txtEvento.Text, txtPassword.Text, LiveFileId.StartListCsv)
        End If

        ' The alert monitor data (type 8) is sent only when the engine enabled alert monitoring at
        ' load time and `AlertTimeMode` is zero or more.
        If Gara.AlertTimeMode >= 0 AndAlso SendAlert Then
            SendFile(txtEvento.Text, txtPassword.Text, 8)
        End If

        Timer.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the payload for `type` in memory and posts it asynchronously. The type codes are 1
    ''' for grids, 2 for classifications, 4 for the full IOF 3.0 export and 8 for alert data; 3 and
    ''' any other value fall to the radio-passages export. The result is reported later by
    ''' `XmlDownloadFileCompleted`.
    ''' </summary>
    Private Sub SendFile(ByVal evento As String, ByVal password As String, ByVal type As Integer)
        Dim wClient As New WebClient()
        File = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim auth As String = Evnovo.Utils.Instance.CalculateMD5Hash(password)
        Dim uri As String = String.Format("https://www.live-results.example/live/Upload.aspx?event={0}&type={1}&auth={2}", evento, type, auth)
        AddHandler wClient.UploadDataCompleted, AddressOf XmlDownloadFileCompleted

        Dim Size As Long = 0

        Using ms As New MemoryStream
            Try
                ' The export routine and its arguments depend on the race type: relay
                ' (`Staffetta`), trail, or individual.
                If type = 2 Then
                    If Gara.TipoGara = TypeGara.Staffetta Then
                        Size = ExportJson.Instance.ClassificheStaffette(ms, True, Gara)
                    ElseIf Gara.TipoGara = TypeGara.Trail Then
                        Size = ExportJson.Instance.TrailDataLive(ms, Gara, "", False, True)
                    Else
                        Size = ExportJson.Instance.Classifiche(ms, True, Gara)
                    End If
                ElseIf type = 1 Then
                    If Gara.TipoGara = TypeGara.Staffetta Then
                        Size = ExportJson.Instance.GriglieStaffette(ms, True, Gara, chkTempoAssoluto.Checked)
                    Else

                        Size = ExportJson.Instance.Griglie(ms, True, Gara, chkTempoAssoluto.Checked)
                    End If
                ElseIf type = 4 Then
                    Obterex.Impex.ExportIof30.Instance.ExportMS(ms, Impex.IofExport.Full, Impex.IofExtension.Standard, Gara)
                    ' The stream position after writing is the number of bytes written, because
                    ' the export starts writing at position 0.
                    Size = ms.Position
                ElseIf type = 8 Then
                    Size = MonitorStream(ms)
                Else
                    Size = ExportJson.Instance.ExportPassaggiRadio(ms, True, Gara)
                End If

                ' `GetBuffer` returns the whole backing array, which can be longer than the data.
                ' Only the first `Size` bytes are copied; with 1500 bytes written into a 2048-byte
                ' buffer, 1500 bytes are posted. The copy also outlives the disposal of `ms`.
                Dim buffer = ms.GetBuffer()

                Dim dataToPost = New Byte(CInt(Size) - 1) {}
                Array.Copy(buffer, dataToPost, Size)

                wClient.UploadDataAsync(New Uri(uri), dataToPost)
            Catch ex As Exception
                ' Export failures are shown with a timestamp; the upload is not attempted.
                lblStatus.Text = LM.T("[{0}] Errore esportazione: {1}", DateTime.Now.ToLongTimeString(), ex.Message)
                lblStatus.ForeColor = Color.DarkRed
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Writes the alert data into `ms` and returns the number of bytes written, taken from the
    ''' stream position.
    ''' </summary>
    Function MonitorStream(ByVal ms As MemoryStream) As Long
        Dim Size As Long = 0
        Obterex.Impex.ExportWeb.Instance.FullDataAlert(ms, Gara, False, False, New TimeSpan())

        Size = ms.Position

        Return Size
    End Function

    ''' <summary>
    ''' Shared completion handler for every upload started by `SendFile`. The status label shows the
    ''' time of the last success or the error message.
    ''' </summary>
    Private Sub XmlDownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If (e.Error IsNot Nothing) Then
            lblStatus.Text = LM.T("[{0}] Errore: {1}", DateTime.Now.ToLongTimeString(), e.Error.Message)
            lblStatus.ForeColor = Color.DarkRed
        Else
            lblStatus.ForeColor = Color.DarkGreen
            lblStatus.Text = LM.T("[{0}] aggiornamento", DateTime.Now.ToLongTimeString())
        End If
    End Sub

    ''' <summary>
    ''' Sends the grids once on demand. When start-list sync is checked it also uploads the IOF
    ''' start list and clears the race's update flag, so the next tick does not resend it.
    ''' </summary>
    Private Sub cmdReloaded_Click(sender As Object, e As EventArgs) Handles cmdInviaGriglie.Click

        If String.IsNullOrEmpty(txtEvento.Text) Then
            MessageBox.Show(LM.T("Inserire un numero di evento"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If String.IsNullOrEmpty(txtPassword.Text) Then
            MessageBox.Show(LM.T("Inserire password"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        SendFile(txtEvento.Text, txtPassword.Text, 1)
        If chkSyncObterexStart.Checked Then
            SendFile(txtEvento.Text, txtPassword.Text, 4)
            Gara.UpdateObterexStart = False
        End If
    End Sub

    Private Sub frmObterexLive_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        lblStatus.Text = ""
        txtEvento.Text = Gara.LiveEvent
        txtPassword.Text = Gara.LivePassword
        chkTempoAssoluto.Checked = Gara.LiveTempoAssoluto
        ' The start-list sync option is offered only when `VerificaV4(False)` returns True;
        ' otherwise the checkbox stays disabled.
        If VerificaV4(False) Then
            chkSyncObterexStart.Checked = Gara.LiveSincronizzaObterexStart
            chkSyncObterexStart.Visible = True
        Else
            chkSyncObterexStart.Enabled = False
        End If

        ' The alert setting is read once here, and `Timer_Tick` uses it for the window's lifetime.
        SendAlert = MyEngine.Instance.IsEnableAlertMonitor

    End Sub

    Private Sub frmObterexLive_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Gara.LiveEvent = txtEvento.Text
        Gara.LivePassword = txtPassword.Text
        Gara.LiveTempoAssoluto = chkTempoAssoluto.Checked
        ' The sync setting is stored only when the checkbox was made visible in Load.
        If chkSyncObterexStart.Visible Then Gara.LiveSincronizzaObterexStart = chkSyncObterexStart.Checked
        ' Stopping here disables the timer so no tick runs after the form has closed.
        cmdStop_Click(Nothing, Nothing)
        If FrmLog IsNot Nothing Then FrmLog.Close()
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1185")
    End Sub

    Private Sub chkSyncObterexStart_CheckedChanged(sender As Object, e As EventArgs) Handles chkSyncObterexStart.CheckedChanged
        cmdLog.Visible = chkSyncObterexStart.Checked
    End Sub

    ''' <summary>
    ''' Collects start-list import results and errors for the whole session. The log window receives
    ''' this list when it is created.
    ''' </summary>
    Private ListaErroriStart As New List(Of DatiErrore)
    Private FrmLog As FrmLog
    Private Sub cmdLog_Click(sender As Object, e As EventArgs) Handles cmdLog.Click
        ' Only one log window exists at a time. `FrmLogClosed` clears the reference, so the next
        ' click creates a fresh window over the same list.
        If FrmLog Is Nothing Then
            FrmLog = New FrmLog(ListaErroriStart)
            FrmLog.MdiParent = Me.MdiParent
            FrmLog.MaximizeBox = False
            FrmLog.MinimizeBox = False
            FrmLog.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedToolWindow
            AddHandler FrmLog.FormClosed, AddressOf FrmLogClosed
        End If
        FrmLog.Show()
    End Sub

    Private Sub FrmLogClosed(sender As Object, e As FormClosedEventArgs)
        FrmLog = Nothing
    End Sub

    Private Sub AddLog(tipo As TypeErrore, messaggio As String)
        AddLog(New DatiErrore(tipo, messaggio))
    End Sub

    ''' <summary>
    ''' Appends to the session list and forwards the entry to the log window if one is open.
    ''' </summary>
    Private Sub AddLog(errore As DatiErrore)
        ListaErroriStart.Add(errore)
        If FrmLog IsNot Nothing Then
            FrmLog.AddLog(errore)
        End If
    End Sub

    ''' <summary>
    ''' Downloads a start file into a new temp file and imports it when the download completes. Ids
    ''' above 7 are ignored. The temp path goes into the shared `TempFileDownload` field, which the
    ''' completion handler reads.
    ''' </summary>
    Private Sub ImportaFileInternet(ByVal evento As String, ByVal password As String, fileid As LiveFileId)
        If fileid > 7 Then Return
        CurrentFileId = fileid
        Dim wClient As New WebClient()
        Dim tempFile As String = Path.GetTempFileName()
        TempFileDownload = tempFile
        AddHandler wClient.DownloadFileCompleted, AddressOf CsvDownloadFileCompleted
        Dim auth As String = Evnovo.Utils.Instance.CalculateMD5Hash(password)
        Dim it As Integer = fileid
        Dim uri As String = String.Format("https://www.live-results.example/live/GetFileStart.aspx?event={0}&type={1}&auth={2}", evento, it, auth)
        wClient.DownloadFileAsync(New Uri(uri), tempFile)
    End Sub

    Private Sub CsvDownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If (e.Error IsNot Nothing) Then
            ' A failed download is ignored silently, and the next tick requests the file again.
            Return
        End If
        Try
            ' The import returns a list of results, which is appended to the session error list.
            ' Exceptions are logged through `AddLog`.
            ListaErroriStart.AddRange(Impex.ImportObterexStart.Instance.Import(TempFileDownload, Gara, False, 0))
        Catch ex As Exception
            AddLog(TypeErrore.Errore, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the engine's current race on every access rather than caching it.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Dim File As String
    Dim SendAlert As Boolean = False

    Const ID_GRIGLIE As Integer = 1
    Const ID_CLASSIFICA As Integer = 2
    Const ID_PUNTIRADIO As Integer = 3

    Dim CurrentFileId As LiveFileId
    Dim TempFileDownload As String
End Class
