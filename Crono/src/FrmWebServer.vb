' Tests whether the web server named in the shared results object answers, and lets the user
' resend, clear or recount that object's send queue. The test runs when the form loads and when
' the test button is pressed. It downloads a page asynchronously into a temporary file. The
' completion handler frees the client and deletes that file before it shows the outcome.
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Net
Imports Obterex.Net

Public Class FrmWebServer

    Private Results As GenericSendData(Of CronoData)
    Private TempFile As String

    Public Sub New(results As GenericSendData(Of CronoData))

        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.Results = results

        ' The queue count is shown only here and when the verify button is pressed, so it can go
        ' stale after a resend or a clear.
        lblQueue.Text = String.Format("{0}", Results.Queue)

    End Sub

    Private Sub TestServer()

        Dim webclient As New WebClient
        TempFile = IO.Path.GetTempFileName
        lblTest.Text = LM.T("Test in corso attendere...")
        lblTest.ForeColor = Color.Black
        AddHandler webclient.DownloadFileCompleted, AddressOf Me.XmlDownloadFileCompleted

        Dim server As String = CheckWebServerAddress(Me.Results.WebServer)
        Dim url As String = String.Format("{0}/ORServer.raceinfo.jsp", server)

        Try
            ' The temp path goes in as user state, so the completion handler deletes the file this
            ' call created even if TempFile is overwritten by a later test.
            webclient.DownloadFileAsync(New Uri(url), TempFile, TempFile)
        Catch ex As Exception
            ' A synchronous failure, such as an invalid address rejected by the Uri constructor,
            ' raises no completion event, so cleanup has to happen here.
            ReleaseTest(webclient, TempFile)
            lblTest.Text = LM.T("Errore collegamento: {0}", ex.Message)
            lblTest.ForeColor = Color.DarkRed
        End Try

    End Sub

    Private Sub XmlDownloadFileCompleted(sender As Object, e As AsyncCompletedEventArgs)

        ' Cleanup runs first, so the client and file are released on both the error path and the
        ' success path.
        ReleaseTest(DirectCast(sender, WebClient), TryCast(e.UserState, String))

        If e.Error IsNot Nothing Then
            lblTest.Text = LM.T("Errore collegamento: {0}", e.Error.Message)
            If e.Error.Message.Contains("(404)") Then
                lblTest.Text += " " & LM.T("(Gara non aperta?)")
            End If
            lblTest.ForeColor = Color.DarkRed
            Return
        End If

        lblTest.Text = LM.T("Server presente all'indirizzo '{0}'", Me.Results.WebServer)
        lblTest.ForeColor = Color.DarkGreen

    End Sub

    Private Sub ReleaseTest(client As WebClient, file As String)
        client.Dispose()
        Try
            ' Delete failures are swallowed so that cleanup never hides the test result.
            If file IsNot Nothing Then IO.File.Delete(file)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmWebServer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        TestServer()
    End Sub

    Private Sub cmdTest_Click(sender As Object, e As EventArgs) Handles cmdTest.Click
        TestServer()
    End Sub


    Private Sub cmdTrasmettiCoda_Click(sender As Object, e As EventArgs) Handles cmdTrasmettiCoda.Click
        Me.Results.Restart()
    End Sub

    Private Sub cmdCancellaCoda_Click(sender As Object, e As EventArgs) Handles cmdCancellaCoda.Click
        Me.Results.Reset()
    End Sub

    Private Sub cmdVerificaCoda_Click(sender As Object, e As EventArgs) Handles cmdVerificaCoda.Click
        lblQueue.Text = String.Format("{0}", Me.Results.Queue)
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Public Function CheckWebServerAddress(server As String) As String
        ' Only one trailing slash is removed, so "host//" becomes "host/".
        If server IsNot Nothing AndAlso server.EndsWith("/") Then
            server = server.Substring(0, server.Length - 1)
        End If
        Return server
    End Function


End Class
