''' <summary>
''' ? › Informazioni su: the program's name, version and copyright.
''' </summary>
Friend Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lblVersion.Text = LM.T("Versione {0}", Evnovo.Utils.Instance.GetVersion(Me.GetType().Assembly))
        lblCopyright.Text = COPYRIGHT_ABOUT()
        lblSito.Text = PIE_PAGINA
    End Sub

End Class
