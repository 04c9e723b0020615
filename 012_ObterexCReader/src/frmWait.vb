''' <summary>
''' Shown while the race file is downloaded from the main program's web server.
''' </summary>
Friend Class frmWait

    Private Sub frmWait_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

End Class
