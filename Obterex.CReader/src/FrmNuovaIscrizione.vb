Imports Obterex.Engine.Dati

''' <summary>
''' A card kept for trial entries (Gara.CategorieProva) was read: asks who ran, for the category of
''' that card. Dati is the entry the reading carries (DatiSITempi.Extra); the race adds the athlete.
''' </summary>
Friend Class FrmNuovaIscrizione

    Public Dati As DatiScarico

    Public Sub New(categoria As String)
        InitializeComponent()
        txtCategoria.Text = categoria
    End Sub

    Private Sub FrmNuovaIscrizione_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If Trim(txtCognome.Text) = "" Then
            MsgBox(LM.T("Inserire il cognome."), MsgBoxStyle.Information, Text)
            Return
        End If
        Dati = New DatiScarico()
        Dati.Cognome = Trim(txtCognome.Text)
        Dati.Nome = Trim(txtNome.Text)
        Dati.Telefono = Trim(txtTelefono.Text)
        Dati.Mail = Trim(txtMail.Text)
        Dati.Categoria = txtCategoria.Text
        DialogResult = DialogResult.OK
    End Sub

End Class
