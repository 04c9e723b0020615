''' <summary>
''' A small window that closes on its close button, runs LM.Translate on load, and hands one fixed
''' web address to OpenLink when either label or the picture is clicked.
''' </summary>
Public Class frmContribuisci2

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click, Label3.Click
        Dim myLink As String = "https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_HOSTED_BUTTON_ID"

        OpenLink(myLink)
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        ' Reuses the label handler, which ignores its sender and event arguments, so Nothing is
        ' passed for both.
        Label1_Click(Nothing, Nothing)
    End Sub

    Private Sub frmContribuisci2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
