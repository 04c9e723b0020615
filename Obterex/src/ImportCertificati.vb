''' <summary>
''' The medical certificates of the federation's members. Their database is online only and not to
''' be had (the engine's FisoWeb answers that it is not available): nothing is downloaded, and the
''' user who asks from the menu is told so.
''' </summary>
Public Class ImportCertificati

    Public Shared Instance As New ImportCertificati

    Private Sub New()
    End Sub

    Public Sub ImportaCertificati(mostraMessaggi As Boolean)
        If mostraMessaggi Then MessageBox.Show(LM.T("Database certificati non disponibile."), LM.T("Certificati medici"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

End Class
