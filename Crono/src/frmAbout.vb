''' <summary>
''' Help › About: the program's name and version.
''' </summary>
Friend Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lblVersion.Text = LM.T("Versione {0}", Evnovo.Utils.Instance.GetVersion(Me.GetType().Assembly))
    End Sub

End Class
