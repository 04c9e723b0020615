''' <summary>
''' Help → Informazioni su: program version, licence tier and copyright.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lblVersione.Text = String.Format("{0} {1} {2}", LM.T("Versione"), StrVersione, VERSIONE_PROCESSORE)
        lblLicenza.Text = String.Format("{0}: {1} {2}", LM.T("Licenza"), TipoVersione, strNomeChiave).Trim()
        lblCopyright.Text = COPYRIGHT_ABOUT()
        lnkSito.Text = SITO_OBTEREX
    End Sub

    Private Sub lnkSito_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkSito.LinkClicked
        OpenLink(SITO_OBTEREX)
    End Sub

End Class
