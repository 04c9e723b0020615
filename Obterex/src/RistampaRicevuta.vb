' Dialog that lists a holder's existing receipts and lets the user either issue a new receipt or
' reprint a chosen one, optionally cancelling the others. The constructor fills the combo and a
' summary label from the given list. The print button sets NuovaRicevuta and Ricevuta, then closes
' with OK, so callers read those fields afterwards.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Public Class RistampaRicevuta

    Public NuovaRicevuta As Boolean
    Public Ricevuta As DatiRicevuta

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Sub New(ByVal ricevute As List(Of DatiRicevuta))

        InitializeComponent()
        cmbRicevute.Items.AddRange(ricevute.ToArray)
        If cmbRicevute.Items.Count > 0 Then
            cmbRicevute.SelectedIndex = 0
            ' The heading uses the name from the first receipt only.
            lblRicevute.Text = LM.T("Società: {0}{1}", ricevute(0).Nome, vbCrLf)
            For Each voce As DatiRicevuta In ricevute
                lblRicevute.Text &= LM.T("N° {0}{1} - {2:F2} {3}{4}", voce.Numero, IIf(voce.Annullata, LM.T("(Annullata)"), ""), voce.Quota, Gara.Valuta, vbCrLf)
            Next
        End If

    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click

        NuovaRicevuta = optNuovo.Checked
        If optModifica.Checked Then
            ' With no selection, TryCast gives Nothing, handled like a new receipt below.
            Ricevuta = TryCast(cmbRicevute.SelectedItem, DatiRicevuta)
        Else
            Ricevuta = Nothing
        End If

        ' Reactivating first, then skipping by reference, leaves the chosen receipt active; with
        ' Nothing, every listed receipt gets cancelled.
        If Ricevuta IsNot Nothing Then Ricevuta.Annullata = False

        If chkAnnullaPrecedenti.Checked Then
            For Each voce As DatiRicevuta In cmbRicevute.Items
                If voce IsNot Me.Ricevuta Then voce.Annullata = True
            Next
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub RistampaRicevuta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
