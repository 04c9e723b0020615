' Collects an e-mail, password and numeric competition id, then asynchronously downloads that
' competition's data from the Orienteering OnLine API into a temporary file. cmdOk_Click validates
' the inputs and calls RecuperaGara, which shows the wait form and starts the download.
' XmlDownloadFileCompleted runs when the download finishes, hides the wait form and uses
' CheckError to look for an error message in the returned XML. The dialog ends with OK only when
' no error was found. The caller can then read the data from the path in File.
Imports System.ComponentModel
Imports System.Net
Imports System.Xml
Imports Evnovo.Windows

Public Class FrmOOLLogin


    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If String.IsNullOrEmpty(txtNome.Text) Then
            MessageBox.Show("Inserire Nome.",  "",  MessageBoxButtons.OK,  MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If String.IsNullOrEmpty(txtPassword.Text) Then
            MessageBox.Show("Inserire Password.",  "",  MessageBoxButtons.OK,  MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' Text that yields a negative id is rejected here, which includes the -1 passed to
        ' ConvertTo.
        Dim idgara As Integer = Evnovo.Utils.Instance.ConvertTo(txtGara.Text, -1)
        If idgara < 0 Then
            MessageBox.Show("Seleziona una gara.",  "",  MessageBoxButtons.OK,  MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        RecuperaGara(txtNome.Text, txtPassword.Text, idgara)
    End Sub

    Private Sub FrmOOLLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    ''' <summary>
    ''' Path of the downloaded XML. It is set before the download starts and stays valid for the
    ''' caller after the dialog returns OK.
    ''' </summary>
    Public File As String
    Private Sub RecuperaGara(utente As String, password As String, gara As Integer)
        Dim client As New WebClient()
        FrmWait.Show()
        ' Lets the wait form paint before the download starts.
        Application.DoEvents()

        File = System.IO.Path.GetTempFileName()
        Dim url As String

        ' The credentials are escaped so characters such as @ or & cannot break the query string.
        ' The integer id needs no escaping.
        url = String.Format("https://www.orienteeringonline.net/API/GetCompetitionData.aspx?Email={0}&password={1}&CompetitionID={2}", Uri.EscapeDataString(utente), Uri.EscapeDataString(password), gara)

        ' The handler is attached before the download starts, so the completion event cannot be
        ' missed.
        AddHandler client.DownloadFileCompleted,  AddressOf XmlDownloadFileCompleted
        client.DownloadFileAsync(New Uri(url), File)

    End Sub

    Private Sub XmlDownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        ' On a transport error the form closes without an OK result, so the caller gets no file.
        If e.Error IsNot Nothing Then
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(LM.T("Errore collegamento"),  LM.T("Orienteering OnLine"),  e.Error)
            Me.Close()
            Exit Sub
        End If

        Try
            frmMain.Instance.ResetWaitForm()
            ' If the server reported an error, the form stays open so the user can fix the inputs
            ' and retry. Setting DialogResult to OK closes the dialog.
            If CheckError(File) Then Exit Sub
            DialogResult = DialogResult.OK
        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message,  LM.T("Errore importazione."),  ex,  MessageBoxButtons.OK,  ExtendedMessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Function CheckError(file As String) As Boolean
        Dim x As New XmlDocument()
        ' With no resolver, loading does not fetch external DTDs or entities.
        x.XmlResolver = Nothing
        x.Load(file)
        ' The XPath is relative to the document node, so it matches only when the root element is
        ' named "document".
        Dim n As XmlNode = x.SelectSingleNode("document/error/message")
        If n Is Nothing Then Return False
        MessageBox.Show(n.InnerXml,  LM.T("Errore"),  MessageBoxButtons.OK,  MessageBoxIcon.Exclamation)
        Return True
    End Function

End Class
