''' <summary>
''' Web server settings: the caller fills the fields, shows the dialog and reads them back.
''' </summary>
Public Class FrmImpostaWebServer

    Private Sub FrmImpostaWebServer_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

End Class
