''' <summary>
''' Start-up window that Module1.Main shows while the language settings and dictionaries load.
''' </summary>
Friend Class frmSplash

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblVersion.Text = String.Format("Versione {0}", Evnovo.Utils.Instance.GetVersion(Me.GetType().Assembly))
        lblCopyright.Text = COPYRIGHT_ABOUT()
    End Sub

End Class
