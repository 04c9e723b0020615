''' <summary>
''' ? → Informazioni su: program, version, licence tier and copyright.
''' </summary>
Friend Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lblProgramma.Text = Programma
        lblVersione.Text = String.Format("{0} {1}", LM.T("Versione"), STRVERSIONE)
        lblLicenza.Text = String.Format("{0}: {1} {2}", LM.T("Licenza"), TipoVersione, StrNomeChiave).Trim()
        lblCopyright.Text = COPYRIGHT()
    End Sub

End Class
