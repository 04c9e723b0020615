''' <summary>
''' Shown on closing while a SportIdent station is still connected (Impostazioni.MostraMessaggioStazione):
''' reminds the user to switch the master station off.
''' </summary>
Friend Class frmSpegni

    Private Sub frmSpegni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

End Class
