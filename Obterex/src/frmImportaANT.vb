' Polls configured web addresses for results times (TC) and punches (CP), downloads each to a
' temporary file and passes it to the ANT importer. Start and Stop switch a timer whose interval
' comes from the UDTimer spinner. Each tick starts the downloads for whichever addresses are
' valid. Every download turns the timer off, and the shared completion handler turns it back on.
' Between polls, Gara.ANT keeps a last-loaded row for each mode, so later polls build on earlier
' imports; Reload sets both back to -1.
Imports Obterex.Engine
Imports Evnovo.Windows

Public Class frmImportaANT

    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStart.Click
        ' If no usable address is set, the configuration dialog opens once, and the check is
        ' repeated because that dialog may have supplied one.
        If Not HasValidUrl() Then
            cmdConfig_Click(Nothing, Nothing)
        End If

        If Not HasValidUrl() Then
            Exit Sub
        End If

        cmdStart.Enabled = False
        cmdStop.Enabled = True
        ' The spinner is locked while polling runs, so the interval shown matches the running
        ' timer.
        UDTimer.Enabled = False
        ' The spinner is in seconds and the timer in milliseconds, so a value of 5 gives 5000.
        Timer.Interval = CInt(UDTimer.Value * 1000)
        Timer.Enabled = True
        cmdReloaded.Enabled = True
    End Sub

    Private Function HasValidUrl() As Boolean
        If Gara.ANT.IsValidDownloadResultsUrl() Then
            Return True
        End If

        ' With version v49 a valid punches address on its own is enough to start; any other
        ' version needs a valid results address.
        If Gara.ANT.ImportAutoVersion = Engine.Enums.ANTVersion.v49 AndAlso Gara.ANT.IsValidDownloadPunchesUrl() Then
            Return True
        End If

        Return False
    End Function

    Private Sub cmdStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStop.Click
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        UDTimer.Enabled = True
        Timer.Enabled = False
        cmdReloaded.Enabled = False
    End Sub

    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        ' The two addresses are checked separately, so one tick can start both downloads.
        If Gara.ANT.IsValidDownloadResultsUrl() Then
            RecuperaTimes()
        End If

        If Gara.ANT.IsValidDownloadPunchesUrl() Then
            RecuperaPunches()
        End If
    End Sub

    Private Sub RecuperaTimes()
        ' The timer stops so that no new tick starts while this download is running;
        ' XmlDownloadFileCompleted switches it back on.
        Timer.Enabled = False
        Dim Client As New System.Net.WebClient
        ' GetTempFileName creates the file and returns its path, which is kept in a field so the
        ' completion handler can read and then delete it.
        FileTC = System.IO.Path.GetTempFileName()
        Dim url = Gara.ANT.DownloadResultsUrl

        AddHandler Client.DownloadFileCompleted, AddressOf XmlDownloadFileCompletedTC
        Try
            Client.DownloadFileAsync(New Uri(url), FileTC)
        Catch ex As Exception
            lblStatus.Text = String.Format("[{0}] Errore importazione: {1}", Date.Now.ToLongTimeString(), ex.Message)
            lblStatus.ForeColor = Color.DarkRed
        End Try
    End Sub

    Private Sub RecuperaPunches()
        Timer.Enabled = False
        Dim Client As New System.Net.WebClient
        FileCP = System.IO.Path.GetTempFileName()
        Dim url = Gara.ANT.DownloadPunchesUrl

        AddHandler Client.DownloadFileCompleted, AddressOf XmlDownloadFileCompletedCP
        Try
            Client.DownloadFileAsync(New Uri(url), FileCP)
        Catch ex As Exception
            lblStatusCP.Text = String.Format("[{0}] Errore importazione: {1}", Date.Now.ToLongTimeString(), ex.Message)
            lblStatusCP.ForeColor = Color.DarkRed
        End Try
    End Sub

    ''' <summary>
    ''' The path is replaced on every RecuperaTimes call, and the completion handler reads it when
    ''' the download ends.
    ''' </summary>
    Private FileTC As String
    Private Sub XmlDownloadFileCompletedTC(sender As Object, e As ComponentModel.AsyncCompletedEventArgs)
        XmlDownloadFileCompleted(sender, e, Engine.Enums.ANTImportMode.TC, FileTC, lblStatus)
    End Sub
    Private FileCP As String
    Private Sub XmlDownloadFileCompletedCP(sender As Object, e As ComponentModel.AsyncCompletedEventArgs)
        XmlDownloadFileCompleted(sender, e, Engine.Enums.ANTImportMode.CP, FileCP, lblStatusCP)
    End Sub
    ''' <summary>
    ''' Shared by both modes. On a network error it reports the error, deletes the temporary file
    ''' and resumes polling. Otherwise it loads the file starting from the mode's last row and
    ''' stores the row the loader returns.
    ''' </summary>
    Private Sub XmlDownloadFileCompleted(sender As Object, e As ComponentModel.AsyncCompletedEventArgs, mode As Engine.Enums.ANTImportMode, file As String, label As Label)
        If e.Error IsNot Nothing Then
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(LM.T("Errore collegamento"), "", e.Error)
            Try
                System.IO.File.Delete(file)
            Catch
            End Try
            Timer.Enabled = True
            Exit Sub
        End If

        Dim risultato As New List(Of Impex.ANTResponse)

        Try
            Dim imp As Integer = 0

            Dim Errori As New List(Of Engine.Dati.DatiErrore)
            Dim lastrow = Gara.ANT.LastRowLoaded
            ' The results counter is used unless this is a punches import.
            If mode = Engine.Enums.ANTImportMode.CP Then
                lastrow = Gara.ANT.LastRowLoadedCP
            End If
            Dim newLastRow As Integer
            ' LoadFile410 takes no mode but does take the double-punch and time checks, while
            ' LoadFile takes the mode and version.
            If Gara.ANT.ImportAutoVersion = Engine.Enums.ANTVersion.v410 Then
                newLastRow = Impex.ImportANT.Instance.LoadFile410(file, Errori, imp, Gara.ANT.ImportTimeAutoCP, Gara.ANT.ControlloPunzDoppia, Gara.ANT.ControlloPunzTempo, lastrow)
            Else
                newLastRow = Impex.ImportANT.Instance.LoadFile(file, Errori, imp, mode, Gara.ANT.ImportAutoVersion, Gara.ANT.ImportTimeAutoCP, lastrow)
            End If
            ' The returned row is saved so the next poll starts from it and not from the start
            ' again.
            If mode = Engine.Enums.ANTImportMode.TC Then
                Gara.ANT.LastRowLoaded = newLastRow
            ElseIf mode = Engine.Enums.ANTImportMode.CP Then
                Gara.ANT.LastRowLoadedCP = newLastRow
            End If
            label.ForeColor = Color.DarkGreen
            label.Text = LM.T("[{0}] Importate {1} linea/e ({2})", Date.Now.ToLongTimeString(), imp, mode.ToString())

            ' The main file is flagged as modified only when at least one line was imported.
            If imp > 0 Then
                My.Forms.frmMain.ModificaFile()
            End If

            Try
                System.IO.File.Delete(file)
            Catch ex As Exception

            End Try
        Catch ex As Exception
            label.Text = String.Format("[{0}] Errore importazione: {1}", Date.Now.ToLongTimeString(), ex.Message)
            label.ForeColor = Color.DarkRed
            Try
                System.IO.File.Delete(file)
            Catch
            End Try
        End Try

        ' Both the success path and the failure path reach this point, so polling continues after
        ' an import error.
        Timer.Enabled = True
    End Sub

    Private Sub cmdReloaded_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReloaded.Click
        Dim Risp As DialogResult
        Risp = MessageBox.Show(LM.T("Ricaricare tutti i tempi?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning)

        If Risp = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' Setting both counters to -1 makes the next load treat every row as new, which matches
        ' the "reload all times" question.
        Gara.ANT.LastRowLoaded = -1
        Gara.ANT.LastRowLoadedCP = -1

        ' Downloads start at once instead of waiting for the next tick.
        If Gara.ANT.IsValidDownloadResultsUrl() Then
            RecuperaTimes()
        End If

        If Gara.ANT.IsValidDownloadPunchesUrl() Then
            RecuperaPunches()
        End If
    End Sub

    Private Sub frmImportaANT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        lblStatus.Text = ""
        lblStatusCP.Text = ""
    End Sub

    Private Sub cmdConfig_Click(sender As Object, e As EventArgs) Handles cmdConfig.Click
        Dim f As New FrmImportaANTConfig
        f.ShowDialog()
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Opens the help file at topic 1181.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1181")
    End Sub

End Class
