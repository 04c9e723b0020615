''' <summary>
''' Shows a dialog offering ways to contribute, with three clickable labels that each pass a fixed
''' link to OpenLink. One link goes to a donation page, and two open a pre-addressed mail whose
''' subject asks for a beta version or sends suggestions. Text is translated on load, and the close
''' button closes the dialog.
''' </summary>
Public Class frmContribuisci


    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub PayPal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label4.Click
        OpenLink("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    Private Sub MailBeta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.Click
        OpenLink("mailto:info@supporto.example?subject=Richiesta versione beta")
    End Sub

    Private Sub MailSuggerimenti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.Click
        OpenLink("mailto:info@supporto.example?subject=Segnalazione-Suggerimenti")
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Sub frmContribuisci_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
