''' <summary>
''' Asks the user to choose one of the current race's merged categories. After OK the choice is in
''' the public Categoria field, and otherwise the field keeps its previous value.
''' </summary>
Public Class FrmSelAccorpate

    Public Categoria As Engine.Dati.DatiCategoriaAccorpata

#Region " ** PROPRIETA' "

    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

#End Region

    Private Sub FrmSelAccorpate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        For Each Ac As Engine.Dati.DatiCategoriaAccorpata In Gara.Accorpate
            cmbCategorie.Items.Add(Ac)
        Next

        If Gara.Accorpate.Count > 0 Then
            ' Preselecting fires SelectedIndexChanged, which enables OK; with no categories OK
            ' keeps its designer state.
            cmbCategorie.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmbCategorie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCategorie.SelectedIndexChanged
        cmdOk.Enabled = cmbCategorie.SelectedIndex >= 0
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Categoria = cmbCategorie.SelectedItem
    End Sub

End Class
