' Polls a remote timing service for the radio split times of the event typed into the form and
' imports them into the current race. Start arms a timer, and each tick calls RecuperaTimes, which
' downloads an XML file to the temp path held in File. XmlDownloadFileCompleted parses that file,
' passes each time to ImportCallero and advances Gara.PuntiRadioLastId, so the next request
' carries the highest id seen. Whether the timer comes back on after a download depends on cmdStop
' being enabled, so that button's state doubles as the polling flag.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Windows.Forms
Imports System.Net
Imports System.ComponentModel
Imports Evnovo.Xml


Public Class frmPuntiRadioObterex
    ''' <summary>
    ''' Holds the temp path of the download in flight and is shared by RecuperaTimes and the
    ''' completion handler; each request replaces it with a fresh temp file.
    ''' </summary>
    Private File As String

    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property


    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        If String.IsNullOrEmpty(txtEvento.Text) Then
            MessageBox.Show(LM.T("Inserire un numero di evento"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        cmdStart.Enabled = False
        cmdStop.Enabled = True
        txtEvento.Enabled = False
        UDTimer.Enabled = False

        ' The up-down value is in seconds, so 5 gives an interval of 5000 ms, and the first
        ' download happens one interval after Start.
        Timer.Interval = CInt(UDTimer.Value * 1000)
        Timer.Enabled = True
        cmdReloaded.Enabled = True
    End Sub

    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        cmdStart.Enabled = True
        cmdStop.Enabled = False
        txtEvento.Enabled = True
        UDTimer.Enabled = True

        Timer.Enabled = False
        cmdReloaded.Enabled = False
    End Sub

    Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
        RecuperaTimes(txtEvento.Text, Gara.PuntiRadioLastId)
    End Sub


    Private Sub RecuperaTimes(evento As String, lastId As Integer)
        ' The timer stays off while a download is in flight so ticks never overlap; the completion
        ' handler turns it back on unless the polling was stopped or the window closed.
        Timer.Enabled = False

        Dim Client As New WebClient
        File = Path.GetTempFileName

        Dim Url As String = String.Format("http://www.timing.example/tm/times.aspx?event={0}&lastid={1}", evento, lastId)

        AddHandler Client.DownloadFileCompleted, AddressOf XmlDownloadFileCompleted
        Try
            Client.DownloadFileAsync(New Uri(Url), File)
        Catch ex As Exception
            lblStatus.Text = String.Format("[{0}] Errore importazione: {1}", DateTime.Now.ToLongTimeString, ex.Message)
            lblStatus.ForeColor = Color.DarkRed
        End Try
    End Sub


    Private Sub XmlDownloadFileCompleted(sender As Object, e As AsyncCompletedEventArgs)
        If e.Error IsNot Nothing Then
            frmMain.Instance.ResetWaitForm()
            Evnovo.Windows.MsgBoxEx.ShowException(LM.T("Errore collegamento"), "", e.Error)
            ' After a connection error polling resumes with the same lastId, unless Stop was pressed
            ' or the window closed meanwhile.
            Timer.Enabled = cmdStop.Enabled And Not IsDisposed
            Exit Sub
        End If

        Try
            Dim cnt As Integer = 0
            Dim Doc As New XmlDocument
            Doc.Load(File)

            For Each nd As XmlNode In Doc.SelectNodes("times/time")
                ' A missing id or c defaults to -1. A missing or non-numeric p makes CInt throw,
                ' which ends the loop in the outer Catch; the times read so far stay imported and
                ' lastId stays advanced.
                Dim id As Integer = XmlLib.GetAttr(nd, "id", -1)
                Dim cod As Integer = XmlLib.GetAttr(nd, "c", -1)
                Dim t As String = XmlLib.GetAttr(nd, "t")
                Dim port As Integer = CInt(XmlLib.GetAttr(nd, "p"))

                ImportCallero.Instance.CaricaRadioTime(port, cod, t)


                ' Keeps the highest id rather than the last one read: ids 12, 15, 14 with a stored
                ' 10 leave 15.
                Gara.PuntiRadioLastId = Math.Max(id, Gara.PuntiRadioLastId)

                cnt += 1
            Next

            lblStatus.ForeColor = Color.DarkGreen
            lblStatus.Text = String.Format("[{0}] Importati {1} tempi", DateTime.Now.ToLongTimeString, cnt)

            Try
                IO.File.Delete(File)
            Catch ex As Exception

            End Try

        Catch ex As Exception
            lblStatus.Text = String.Format("[{0}] Errore importazione: {1}", DateTime.Now.ToLongTimeString, ex.Message)
            lblStatus.ForeColor = Color.DarkRed
        End Try

        ' Polling resumes whether the import succeeded or failed, unless Stop was pressed or the
        ' window closed meanwhile.
        Timer.Enabled = cmdStop.Enabled And Not IsDisposed
    End Sub

    Private Sub cmdReloaded_Click(sender As Object, e As EventArgs) Handles cmdReloaded.Click
        If MessageBox.Show(LM.T("Ricaricare tutti i tempi?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then Return

        ' The next tick sends lastid -1 in place of the highest id imported so far.
        Gara.PuntiRadioLastId = -1
    End Sub

    Private Sub frmPuntiRadioObterex_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblStatus.Text = ""
    End Sub

End Class
