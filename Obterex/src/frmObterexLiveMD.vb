Imports Obterex.Engine
Imports Obterex.Engine.Exports
Imports System.Net
Imports Obterex.Engine.Dati
Imports System.IO
Imports System.ComponentModel

Partial Public Class frmObterexLiveMD

    Const ID_CLASSIFICA As Integer = 2
    Private File As String

    ''' <summary>
    ''' Gara is read from the engine singleton on each access, so the export uses whichever race is
    ''' current at the moment of publishing.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    ''' <summary>
    ''' Returns Nothing when no project is loaded; Load and FormClosing check for that before
    ''' reading or writing the stored live settings.
    ''' </summary>
    Private ReadOnly Property GaraMain As DatiMultiGara
        Get
            If MyEngine.Instance.Progetto Is Nothing Then Return Nothing
            Return MyEngine.Instance.Progetto.GaraMain
        End Get
    End Property

    ''' <summary>
    ''' Returns True once the upload has been started, not when it finishes; the server's outcome is
    ''' reported later by XmlDownloadFileCompleted. Returns False only when the export or the start
    ''' of the upload throws.
    ''' </summary>
    Private Function SendFile(evento As String, password As String) As Boolean
        Dim client = New WebClient

        File = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Dim hashedPassword = Evnovo.Utils.Instance.CalculateMD5Hash(password)

        ' The auth parameter carries the MD5 hash computed above rather than the typed password
        ' text.
        Dim url = String.Format("http://localhost:59146/Obterex/live/Upload.aspx?event={0}&type={1}&auth={2}", evento, ID_CLASSIFICA, hashedPassword)

        AddHandler client.UploadDataCompleted, AddressOf XmlDownloadFileCompleted

        Dim len As Long = 0
        Using stream = New IO.MemoryStream
            Try
                ' ClassificheMD writes the standings into the stream and returns the number of
                ' bytes written, which is used below to trim the buffer.
                len = ExportJson.Instance.ClassificheMD(stream, True, Gara, Me.chkPunti.Checked, Me.chkCircuito.Checked)

                'Copy to existing byte[]
                Dim sourceArray = stream.GetBuffer()
                ' GetBuffer returns the whole internal buffer, which can be longer than the data,
                ' so only the first len bytes are copied: for example, len 1500 in a 2048-byte
                ' buffer gives an array with bounds 0 to 1499.
                Dim destinationArray(len - 1) As Byte
                System.Array.Copy(sourceArray, destinationArray, len)

                ' The asynchronous call returns at once, and transfer errors arrive through
                ' e.Error in the completed handler instead of this Catch.
                client.UploadDataAsync(New Uri(url), destinationArray)
            Catch ex As Exception
                MessageBox.Show(LM.T("[{0}] Errore importazione: {1}", DateTime.Now.ToLongTimeString(), ex.Message), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End Try
        End Using

        Return True
    End Function

    Private Sub XmlDownloadFileCompleted(sender As Object, e As AsyncCompletedEventArgs)
        If e.Error IsNot Nothing Then
            MessageBox.Show(LM.T("[{0}] Errore: {1}", DateTime.Now.ToLongTimeString(), e.Error.Message), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        MessageBox.Show(LM.T("Classifica pubblicata"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Function Invia() As Boolean
        ' Both fields must be non-empty; otherwise a warning is shown and nothing is sent.
        If String.IsNullOrEmpty(txtEvento.Text) Then
            MessageBox.Show(LM.T("Inserire un numero di evento"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        If String.IsNullOrEmpty(txtPassword.Text) Then
            MessageBox.Show(LM.T("Inserire password"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End If

        Return SendFile(txtEvento.Text, txtPassword.Text)
    End Function
    Private Sub frmObterexLiveMD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        ' Fields are prefilled from the project's saved live event and password when a project
        ' exists.
        If GaraMain Is Nothing Then Return

        Me.txtEvento.Text = GaraMain.LiveEvent
        Me.txtPassword.Text = GaraMain.LivePassword
    End Sub
    Private Sub frmObterexLiveMD_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If GaraMain Is Nothing Then Return

        ' Saves the current field values on every close, even without publishing, so the next
        ' opening shows them again.
        GaraMain.LiveEvent = Me.txtEvento.Text
        GaraMain.LivePassword = Me.txtPassword.Text
    End Sub
    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1185")
    End Sub

    Private Sub cmdPubblica_Click(sender As Object, e As EventArgs) Handles cmdPubblica.Click
        ' Invia's result is discarded because every outcome already shows its own message box.
        Call Invia()
    End Sub

End Class
