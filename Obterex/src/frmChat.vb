' Shows a chat log and sends typed messages; every message goes through AddMessage, which colours
' it by sender and may play a sound. Sent messages go to ORHttpServer.AddMessage and are then
' echoed locally without the sound.
Imports System.Media
Imports Obterex.Net

Public Class frmChat

    ''' <summary>
    ''' Senders in order of first appearance; a sender's position picks its colour, and Load adds
    ''' the local sender name first so that it takes index 0.
    ''' </summary>
    Private Users As New List(Of String)
    Private Player As SoundPlayer

    Public Sub AddMessage(msg As DatiChatMsg, Optional beep As Boolean = True)
        Dim c = GetColor(msg.From)
        Dim s = String.Format("[{0} - {1}] {2}{3}", msg.Date.ToLongTimeString, msg.From, msg.Msg, vbCrLf)

        ' Placing the caret at the end appends the coloured line instead of replacing whatever the
        ' user has selected.
        txtMain.SelectionStart = Len(txtMain.Text)
        txtMain.SelectionColor = c
        txtMain.SelectedText = s
        txtMain.ScrollToCaret()

        If beep Then
            Try
                Player.Play()
            Catch ex2 As Exception
            End Try
        End If
    End Sub

    Private Sub frmChat_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Users.Add("Obterex")

        Dim st = Me.[GetType]().Assembly.GetManifestResourceStream("Obterex.chat.wav")
        Player = New SoundPlayer(st)
    End Sub

    Private Function GetColor(user As String) As Color
        If Not Users.Contains(user) Then Users.Add(user)

        ' Indexes 0 to 4 get distinct colours; from index 5 onward the colour falls back to black,
        ' the same as index 0.
        Select Case Users.IndexOf(user)
            Case 0
                Return Color.Black
            Case 1
                Return Color.DarkGreen
            Case 2
                Return Color.Blue
            Case 3
                Return Color.DarkRed
            Case 4
                Return Color.YellowGreen
            Case Else
                Return Color.Black
        End Select
    End Function

    Private Sub cmdInvia_Click(sender As Object, e As EventArgs) Handles cmdInvia.Click
        If String.IsNullOrEmpty(txtMessaggio.Text) Then Return
        Dim Msg As New DatiChatMsg(Date.Now, "Obterex", "speaker", txtMessaggio.Text, 20)
        ORHttpServer.AddMessage(Msg)
        Me.AddMessage(Msg, False)
        txtMessaggio.Text = ""
    End Sub

    Private Sub txtMessaggio_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMessaggio.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmdInvia_Click(Nothing, Nothing)
        End If
    End Sub

End Class
