''' <summary>
''' Start-up window shown by Module1.Main while the languages, dictionaries and options load.
''' </summary>
Friend Class frmSplash
    Inherits System.Windows.Forms.Form

    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblVersion.Text = String.Format("Versione {0}", Evnovo.Utils.Instance.GetVersion(Me.GetType().Assembly))
        lblCopyright.Text = COPYRIGHT_ABOUT()
    End Sub

End Class
