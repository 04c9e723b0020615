Imports Obterex.Engine.Dati

''' <summary>
''' Bibs with a logo: the race header, the number and the chosen details over a logo image, for
''' all athletes, a range of bibs or a category, printed by frmMain.StampaNumeroMTBO.
''' </summary>
Public Class FrmPettorali2

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmPettorali2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        txtIntestazione.Text = Gara.DescrizioneGara
        chkNome.Checked = True
        chkOrdinePettorale.Checked = True
        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next
    End Sub

    Private Sub cmdLogo_Click(sender As Object, e As EventArgs) Handles cmdLogo.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = LM.T("Immagini (*.jpg;*.png;*.bmp)|*.jpg;*.png;*.bmp")
        If dlg.ShowDialog() = DialogResult.OK Then txtLogo.Text = dlg.FileName
    End Sub

    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click
        Dim da, a As Integer
        If optPettorali.Checked AndAlso Not (Integer.TryParse(txtDa.Text.Trim, da) AndAlso Integer.TryParse(txtA.Text.Trim, a) AndAlso da <= a) Then
            MessageBox.Show(LM.T("Controllare i dati pettorale."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim cat = TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        If optCategoria.Checked AndAlso cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim dati As New StampaPettorale
        dati.StrCarNumero = "Arial" : dati.IntDimCarNumero = 160 : dati.BlnBoldNumero = True
        dati.StrCarTempo = "Arial" : dati.IntDimCarTempo = 20 : dati.BlnBoldTempo = True
        dati.StrCarNome = "Arial" : dati.IntDimCarNome = 32 : dati.BlnBoldNome = True
        dati.StrCarIntestazione = "Arial" : dati.IntDimCarIntestazione = 20 : dati.BlnBoldIntestazione = True
        dati.Intestazione = txtIntestazione.Text
        dati.stampaIntestazione = txtIntestazione.Text <> ""
        dati.stampaNumero = True
        dati.stampaNome = chkNome.Checked
        dati.stampaTempo = chkTempo.Checked
        dati.stampaCodiceSocieta = chkSocieta.Checked
        dati.stampaNazioneSocieta = chkNazioneSocieta.Checked
        dati.StrSfondo = txtLogo.Text
        dati.stampaSfondo = IO.File.Exists(txtLogo.Text)

        If optPettorali.Checked Then
            frmMain.Instance.StampaNumeroMTBO(TipoModalitaEtichetta.Pettorali, dati, chkA5.Checked, Nothing, da, CShort(a), chkOrdinePettorale.Checked, Nothing)
        ElseIf optCategoria.Checked Then
            frmMain.Instance.StampaNumeroMTBO(TipoModalitaEtichetta.Categoria, dati, chkA5.Checked, Nothing, Nothing, 0, chkOrdinePettorale.Checked, cat)
        Else
            frmMain.Instance.StampaNumeroMTBO(TipoModalitaEtichetta.Tutte, dati, chkA5.Checked, Nothing, Nothing, 0, chkOrdinePettorale.Checked, Nothing)
        End If
    End Sub

End Class
