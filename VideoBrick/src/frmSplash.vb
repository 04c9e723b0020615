''' <summary>
''' The start screen of both display programs (compiled into each): its name (the assembly's
''' title), version and copyright.
''' </summary>
Friend Class frmSplash

    Private Sub frmSplash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblTitolo.Text = My.Application.Info.Title
        lblVersion.Text = String.Format("Versione {0}", Evnovo.Utils.Instance.GetVersion(Me.GetType().Assembly))
        lblCopyright.Text = GetCopyright()
    End Sub

End Class
