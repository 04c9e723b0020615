Imports System.Globalization
Imports Obterex.Engine.Dati

''' <summary>
''' Recomputes the fees of all athletes or of one category: from the category fee or a new fee
''' typed here, with or without the rentals. A fee not taken from the category stays manual.
''' </summary>
Public Class frmRicalcolaQuote

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub frmRicalcolaQuote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next
    End Sub

    Private Sub cmdRicalcola_Click(sender As Object, e As EventArgs) Handles cmdRicalcola.Click
        Dim cat = TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        If optCategoria.Checked AndAlso cat Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim quota As Double = 0
        If optNuovaQuota.Checked AndAlso Not (Double.TryParse(txtQuota.Text.Trim.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture, quota) AndAlso quota >= 0) Then
            MessageBox.Show(LM.T("Quota non valida."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim n As Integer = 0
        For Each at As DatiAtleta In Gara.Atleti.Values
            If optCategoria.Checked AndAlso at.Categoria <> cat.Nome Then Continue For
            at.RicalcolaQuota(Gara, quota, optQuotaCategoria.Checked, chkIgnoraNoleggi.Checked)
            n += 1
        Next
        frmMain.Instance.ModificaFile()
        MessageBox.Show(LM.T("Ricalcolate {0} quote.", n), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DialogResult = DialogResult.OK
    End Sub

End Class
