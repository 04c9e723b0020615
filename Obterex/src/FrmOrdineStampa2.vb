''' <summary>
''' Dialog that collects print options: clicking print sets Ordine from whichever option button is
''' checked (leaving it unchanged if neither is) and closes with OK, while RagruppaCategoria tracks
''' the checkbox on every change, so callers read both public fields after ShowDialog returns OK.
''' </summary>
Public Class FrmOrdineStampa2
    Public Ordine As TipoOrdine
    Public RagruppaCategoria As Boolean
    Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
        If (optNome.Checked) Then
            Ordine = TipoOrdine.Nome
        ElseIf (optPettorale.Checked) Then
            Ordine = TipoOrdine.Pettorale
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub FrmOrdineStampa2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub chkRagruppaPerCategoria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRagruppaPerCategoria.CheckedChanged
        RagruppaCategoria = chkRagruppaPerCategoria.Checked
    End Sub
End Class
