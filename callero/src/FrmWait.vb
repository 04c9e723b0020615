''' <summary>
''' Wait form whose only behaviour is passing itself to LM.Translate on load.
''' </summary>
Public Class frmWait

    Private Sub frmWait_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
    End Sub
End Class
