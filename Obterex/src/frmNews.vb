''' <summary>
''' Handles a small news window. On load the form is passed to LM.Translate. Clicking the picture
''' opens a fixed external store link through OpenLink. A help request shows topic "1185" of the
''' help file in Module1.FileGuida, and the close button closes the form.
''' </summary>
Public Class frmNews

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Sub frmNews_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        OpenLink("https://play.google.com/store/apps/details?id=com.obterex.live&hl=it")
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1185")
    End Sub

End Class
