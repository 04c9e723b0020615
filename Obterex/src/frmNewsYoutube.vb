Imports Obterex.Engine.Dati

''' <summary>
''' News shown once at start when news.xml carries a newer id: its message, or the version's
''' notice, and the link to the video.
''' </summary>
Public Class frmNewsYoutube

    Private ReadOnly News As DatiNews

    Public Sub New(news As DatiNews)
        InitializeComponent()
        Me.News = news
    End Sub

    Private Sub frmNewsYoutube_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        If String.IsNullOrEmpty(News.CustomMessage) Then
            lblMessaggio.Text = LM.T("Guarda le novità della versione {0} nel video.", News.Version)
        Else
            lblMessaggio.Text = News.CustomMessage
        End If
        lnkVideo.Text = News.Link
    End Sub

    Private Sub lnkVideo_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkVideo.LinkClicked
        OpenLink(News.Link)
    End Sub

End Class
