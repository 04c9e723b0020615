''' <summary>
''' Debug → MD5: the MD5 hash of a text, as the live service is sent for a password.
''' </summary>
Public Class frmMD5

    Private Sub frmMD5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub txtTesto_TextChanged(sender As Object, e As EventArgs) Handles txtTesto.TextChanged
        txtMD5.Text = Evnovo.Utils.Instance.CalculateMD5Hash(txtTesto.Text)
    End Sub

End Class
