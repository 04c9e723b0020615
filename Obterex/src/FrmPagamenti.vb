Imports System.Globalization
Imports Obterex.Engine.Dati

''' <summary>
''' Payments by club: ticking an athlete records its fee as paid; the club's receipt is printed
''' new, or reprinted through RistampaRicevuta when the club already has one.
''' </summary>
Public Class FrmPagamenti

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Property Societa As DatiSocieta
        Get
            Return TryCast(cmbSocieta.SelectedItem, DatiSocieta)
        End Get
    End Property

    Private Sub FrmPagamenti_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each soc As DatiSocieta In Gara.GetSocietaIscritte()
            cmbSocieta.Items.Add(soc)
        Next
        If cmbSocieta.Items.Count > 0 Then cmbSocieta.SelectedIndex = 0
    End Sub

    Private Sub cmbSocieta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSocieta.SelectedIndexChanged
        clbAtleti.Items.Clear()
        For Each at As DatiAtleta In Gara.GetAtletiSocieta(Societa, True)
            clbAtleti.Items.Add(at, at.Pagato)
        Next
        AggiornaTotale()
    End Sub

    Private Sub clbAtleti_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles clbAtleti.ItemCheck
        CType(clbAtleti.Items(e.Index), DatiAtleta).Pagato = (e.NewValue = CheckState.Checked)
        AggiornaTotale()
    End Sub

    Private Sub AggiornaTotale()
        If Societa Is Nothing Then Exit Sub
        Gara.AggiornaQuota(Societa)
        lblTotale.Text = LM.T("Quota: {0} {2} - Pagato: {1} {2}", Societa.Quota.ToString("F2", CultureInfo.CurrentCulture), Societa.QuotaPagato.ToString("F2", CultureInfo.CurrentCulture), Gara.Valuta)
    End Sub

    Private Sub cmdTuttiPagati_Click(sender As Object, e As EventArgs) Handles cmdTuttiPagati.Click
        For i As Integer = 0 To clbAtleti.Items.Count - 1
            clbAtleti.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub cmdRicevuta_Click(sender As Object, e As EventArgs) Handles cmdRicevuta.Click
        Dim soc = Societa
        If soc Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una società."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim ricevuta As DatiRicevuta = Nothing
        Dim ricevute = Gara.GetRicevuteSocieta(soc)
        If ricevute.Count > 0 Then
            Dim f As New RistampaRicevuta(ricevute)
            If f.ShowDialog() <> DialogResult.OK Then Exit Sub
            ricevuta = f.Ricevuta
            If ricevuta IsNot Nothing Then ricevuta.Quota = soc.Quota
        End If
        If ricevuta Is Nothing Then ricevuta = Gara.NuovaRicevuta(soc, soc.Quota)
        frmMain.Instance.StampaRicevutaSocietaPDF(ricevuta)
    End Sub

End Class
