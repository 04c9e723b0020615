' Edits the current competition's currency settings: loading copies them from the shared engine
' data into the controls, and OK writes them back and marks the file as modified.
Imports Obterex.Engine.Dati

Public Class FrmValuta

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Private Sub FrmValuta_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me)

        cmbValuta.Text = Gara.Valuta
        cmbValuta2.Text = Gara.Valuta2
        chkAbilitaValuta2.Checked = Gara.AbilitaValuta2
        ' The single exchange rate is split by the helpers across two numeric boxes, which OK
        ' recombines into one value.
        txtEuro.Value = Helpers.Instance.GetEuro(Gara.CambioValuta)
        txtCent.Value = Helpers.Instance.GetCent(Gara.CambioValuta)

    End Sub

    ''' <summary>
    ''' Cancel closes without writing anything back, so edits are discarded.
    ''' </summary>
    Private Sub cmdAnnulla_Click(sender As Object, e As System.EventArgs) Handles cmdAnnulla.Click
        Me.Close()
    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click

        Gara.Valuta = cmbValuta.Text
        Gara.Valuta2 = cmbValuta2.Text
        Gara.AbilitaValuta2 = chkAbilitaValuta2.Checked
        Gara.CambioValuta = Helpers.Instance.GetEuroDbl(CInt(txtEuro.Value), CInt(txtCent.Value))

        frmMain.Instance.ModificaFile()
        Me.Close()

    End Sub
End Class
