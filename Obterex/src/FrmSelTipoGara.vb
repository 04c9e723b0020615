' Lets the user pick a race type from the table returned by the web manager. On OK, the chosen
' type's category list and the checkbox state are copied into public fields. The caller reads them
' after an OK result.
Imports Obterex.Engine.Helpers

Public Class FrmSelTipoGara

    Public Categorie As New List(Of FisoCat)
    Public CancellaCategorie As Boolean = False
    Private Elenco As Dictionary(Of String, List(Of FisoCat))

    Private Sub FrmSelTipoGara_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Elenco = Engine.Managers.FisoWeb.Instance.GetCategoriaGare()
        For Each key As String In Elenco.Keys
            cmbTipoGara.Items.Add(key)
        Next
        ' Preselects the first type, if any were returned.
        If cmbTipoGara.Items.Count > 0 Then cmbTipoGara.SelectedIndex = 0
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Without a table, or with typed text that is not a key, OK does nothing and the dialog
        ' stays open.
        If Elenco Is Nothing OrElse Not Elenco.ContainsKey(cmbTipoGara.Text) Then Return
        Categorie = Elenco(cmbTipoGara.Text)
        CancellaCategorie = chkCancella.Checked
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
