' Dialog that checks whether the configured web server answers and lets the user act on the shared
' CalleroResults queue. Loading the form, or pressing cmdTest, starts an asynchronous download of
' ORServer.raceinfo.jsp into a new temp file. XmlDownloadFileCompleted then shows success or the
' error in lblTest, deletes that temp file and disposes the client. The queue buttons call Restart
' or Reset on the results object or reread its Queue into lblQueue, which is otherwise set only in
' the constructor.
Imports System.Net
Imports Obterex.Net
Imports ORServer = Obterex.Net
Imports System.IO
Imports System.ComponentModel

Public Class FrmWebServer
    ''' <summary>
    ''' Supplied by the constructor; its WebServer address and Queue value are read from here.
    ''' </summary>
    Private Results As CalleroResults
    ''' <summary>
    ''' Overwritten by each test; the completion handler deletes the file named in UserState
    ''' instead, so overlapping tests each remove their own file.
    ''' </summary>
    Private TempFile As String

    Sub New(ByVal results As ORServer.CalleroResults)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent
        Me.Results = results
        Me.lblQueue.Text = String.Format("{0}", Me.Results.Queue)
    End Sub

    Private Sub TestServer()
        Dim w As New WebClient
        TempFile = Path.GetTempFileName
        lblTest.Text = LM.T("Test in corso attendere...")
        lblTest.ForeColor = Color.Black
        AddHandler w.DownloadFileCompleted, AddressOf XmlDownloadFileCompleted
        Dim strUrl As String = Funzioni.CheckWebServerAddress(Results.WebServer)
        Dim filepath As String = String.Format("{0}/ORServer.raceinfo.jsp", strUrl)
        Try
            ' The temp path is also passed as userState so the completion handler knows which file
            ' to delete.
            w.DownloadFileAsync(New Uri(filepath), TempFile, TempFile)
        Catch ex As Exception
            ' Only synchronous failures, such as a malformed Uri, land here; the completion event
            ' is then not relied on, so cleanup happens in this block.
            lblTest.Text = LM.T("Errore collegamento: {0}", ex.Message)
            lblTest.ForeColor = Color.DarkRed
            w.Dispose()
            File.Delete(TempFile)
        End Try
    End Sub

    Private Sub XmlDownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If Not e.Error Is Nothing Then
            lblTest.Text = LM.T("Errore collegamento: {0}", e.Error.Message)
            ' A 404 gets an extra hint appended after the translated error text.
            If e.Error.Message.Contains("(404)") Then lblTest.Text &= " " & LM.T("(Gara non aperta?)")
            lblTest.ForeColor = Color.DarkRed
        Else


            lblTest.Text = LM.T("Server presente all'indirizzo '{0}'", Results.WebServer)
            lblTest.ForeColor = Color.DarkGreen
        End If
        ' Cleanup runs on both the error and success paths.
        Dim tmp As String = TryCast(e.UserState, String)
        If tmp IsNot Nothing Then File.Delete(tmp)
        Dim client As WebClient = TryCast(sender, WebClient)
        If client IsNot Nothing Then client.Dispose()


    End Sub

    Private Sub FrmWebServer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
        TestServer()
    End Sub

    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        TestServer()
    End Sub

    Private Sub cmdTrasmettiCoda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTrasmettiCoda.Click
        Results.Restart()
    End Sub

    Private Sub cmdCancellaCoda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancellaCoda.Click
        Results.Reset()
    End Sub

    Private Sub cmdVerificaCoda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerificaCoda.Click
        ' Rereads the count on request, since the label is not refreshed automatically.
        Me.lblQueue.Text = String.Format("{0}", Me.Results.Queue)
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub
End Class
