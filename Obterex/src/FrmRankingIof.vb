' Downloads a ranking file from the orienteering ranking web service into a temporary file. The
' user picks a discipline and a gender group in two combo boxes, and those choices plus today's
' date form the request URL. The download runs asynchronously while a wait form is shown. The
' completion handler either reports the error and keeps the dialog open, or closes it with OK so
' the caller can read the file path from DownloadFile.
Imports System.Net
Imports System.ComponentModel

Public Class FrmRankingIof
    Public DownloadFile As String
    Private Sub FrmRankingIof_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        ' Item order matters: GetUrl maps these positions to rank codes, so a reordered or
        ' inserted entry changes the requested ranking.
        cmbTipo.Items.Clear()
        cmbTipo.Items.Add("FootO Middle/Long")
        cmbTipo.Items.Add("FootO Sprint")
        cmbTipo.Items.Add("MTBO")
        cmbTipo.Items.Add("SkiO")
        cmbTipo.Items.Add("Trail-o")
        cmbTipo.SelectedIndex = 0

        cmbGruppo.Items.Clear()
        cmbGruppo.Items.Add("Men")
        cmbGruppo.Items.Add("Women")
        cmbGruppo.SelectedIndex = 0

    End Sub

    Private Sub ImportaInternet()
        ' Disabled so a second download cannot start while one is pending; it is re-enabled only
        ' on failure.
        cmdScarica.Enabled = False
        FrmWait.Show()
        Application.DoEvents()
        Dim client As WebClient = New WebClient()
        ' GetTempFileName creates the file on disk, so the error path deletes it.
        DownloadFile = IO.Path.GetTempFileName
        AddHandler client.DownloadFileCompleted, AddressOf XmlDownloadFileCompleted
        Dim Link As String = GetUrl()
        client.DownloadFileAsync(New Uri(Link), DownloadFile)
    End Sub

    Private Sub XmlDownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        Dim client As WebClient = DirectCast(sender, WebClient)
        ' Unhooked and disposed here because the client is local to ImportaInternet and nothing
        ' else holds it.
        RemoveHandler client.DownloadFileCompleted, AddressOf XmlDownloadFileCompleted
        client.Dispose()
        If e.Error IsNot Nothing Then
            IO.File.Delete(DownloadFile)
            frmMain.Instance.ResetWaitForm()
            MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            cmdScarica.Enabled = True
            ' None keeps the modal dialog open so the user can retry.
            DialogResult = Windows.Forms.DialogResult.None
            Return
        End If
        frmMain.Instance.ResetWaitForm()
        ' Setting OK closes the modal dialog; DownloadFile then holds the path of the finished
        ' file.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Function GetUrl() As String
        Dim t As String
        ' Any index outside 0 to 4 falls back to the Middle/Long code "F".
        Select Case cmbTipo.SelectedIndex
            Case 0 : t = "F"
            Case 1 : t = "FS"
            Case 2 : t = "M"
            Case 3 : t = "S"
            Case 4 : t = "T"
            Case Else
                t = "F"
        End Select
        Dim g As String
        Select Case cmbGruppo.SelectedIndex
            Case 0 : g = "MEN"
            Case 1 : g = "WOMEN"
            Case Else
                g = "MEN"
        End Select
        'https://ranking.orienteering.org/download.ashx?doctype=rankfile&rank=F&group=MEN&todate=2019-12-08&ioc=
        Dim c As DateTime = DateTime.Now
        ' D2 pads the month and day, so month 3 and day 5 become "03" and "05" in todate.
        Return String.Format("https://ranking.orienteering.org/download.ashx?doctype=rankfile&rank={0}&group={1}&todate={2}-{3:D2}-{4:D2}&ioc=", t, g, c.Year, c.Month, c.Day)
    End Function

    Private Sub cmdScarica_Click(sender As Object, e As EventArgs) Handles cmdScarica.Click
        ImportaInternet()
    End Sub
End Class
