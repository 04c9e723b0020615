' Shows and checks the link to the results web server, and lets the user act on the results queue
' held by the CalleroResults passed to the constructor. TestServer runs when the form loads and
' each time the test button is pressed. It starts an asynchronous download into a temporary file.
' XmlDownloadFileCompleted then shows the outcome in lblTest, disposes the client and deletes that
' file. The queue buttons just call into mResults, and lblQueue is refreshed only at construction
' and by the verify button.
Imports Obterex.Net

Public Class FrmWebServer
    Private mResults As CalleroResults
    Private TempFile As String


    Public Sub New(ByVal results As CalleroResults)
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        'Inserire il codice di inizializzazione dopo la chiamata a InitializeComponent

        Me.mResults = results

        Me.lblQueue.Text = String.Format("{0}", Me.mResults.Queue)
    End Sub


    Private Sub TestServer()
        ' Each test makes its own WebClient, and the completion handler disposes it, so repeated
        ' tests do not share a client.
        Dim wc As New System.Net.WebClient
        Me.TempFile = System.IO.Path.GetTempFileName

        Me.lblTest.Text = LM.T("Test in corso attendere...")
        Me.lblTest.ForeColor = Color.Black

        AddHandler wc.DownloadFileCompleted, AddressOf XmlDownloadFileCompleted


        Dim myServer As String
        myServer = CheckWebServerAddress(Me.mResults.WebServer)

        Dim descargaOK As String = String.Format("{0}/ORServer.raceinfo.jsp", myServer)

        Try
            ' The temp path is also passed as the user state, so the handler deletes the file of
            ' this download even if a later test has overwritten TempFile.
            wc.DownloadFileAsync(New System.Uri(descargaOK), Me.TempFile, Me.TempFile)
        Catch ex As Exception
            ' Errors raised before the download starts, such as a malformed URI, never reach the
            ' completion handler, so cleanup is done here.
            wc.Dispose()
            System.IO.File.Delete(Me.TempFile)
            Me.lblTest.Text = LM.T("Errore collegamento: {0}", ex.Message)
            Me.lblTest.ForeColor = Color.DarkRed
        End Try
    End Sub

    Private Sub XmlDownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error Is Nothing Then
            Me.lblTest.Text = LM.T("Server presente all'indirizzo '{0}'", Me.mResults.WebServer)
            Me.lblTest.ForeColor = Color.DarkGreen
        Else
            Me.lblTest.Text = LM.T("Errore collegamento: {0}", e.Error.Message)
            ' The hint is added only when the error text holds "(404)".
            If e.Error.Message.Contains("(404)") Then
                Me.lblTest.Text &= " " & LM.T("(Gara non aperta?)")
            End If
            Me.lblTest.ForeColor = Color.DarkRed
        End If
        ' Sender is the WebClient created in TestServer for this download.
        DirectCast(sender, System.Net.WebClient).Dispose()
        System.IO.File.Delete(CStr(e.UserState))
    End Sub

    Private Sub FrmWebServer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        Me.TestServer()
    End Sub

    Private Sub cmdTest_Click(sender As Object, e As EventArgs) Handles cmdTest.Click
        Me.TestServer()
    End Sub

    Private Sub cmdTrasmettiCoda_Click(sender As Object, e As EventArgs) Handles cmdTrasmettiCoda.Click
        Me.mResults.Restart()
    End Sub

    Private Sub cmdCancellaCoda_Click(sender As Object, e As EventArgs) Handles cmdCancellaCoda.Click
        Me.mResults.Reset()
    End Sub

    Private Sub cmdVerificaCoda_Click(sender As Object, e As EventArgs) Handles cmdVerificaCoda.Click
        Me.lblQueue.Text = String.Format("{0}", Me.mResults.Queue)
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub
End Class
