Imports Obterex.Engine.Dati

''' <summary>
''' Trial categories: a Si-Card paired with a category, so that the reader enters whoever reads
''' that card in the category. Ok writes the pairs back.
''' </summary>
Public Class frmCategorieProva

    Private Coppie As New SortedDictionary(Of Integer, String)

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub frmCategorieProva_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat.Nome)
        Next
        For Each card As Integer In Gara.CategorieProva.Keys
            Coppie(card) = Gara.CategorieProva(card)
        Next
        Mostra()
    End Sub

    Private Sub Mostra()
        lstCoppie.Items.Clear()
        For Each card As Integer In Coppie.Keys
            lstCoppie.Items.Add(String.Format("{0} - {1}", card, Coppie(card)))
        Next
    End Sub

    ''' <summary>
    ''' A card must be a positive number not paired yet, and a category must be chosen.
    ''' </summary>
    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        Dim card As Integer
        If Not Integer.TryParse(txtCard.Text.Trim, card) OrElse card <= 0 Then
            MessageBox.Show(LM.T("Numero Si-Card non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Coppie.ContainsKey(card) Then
            MessageBox.Show(LM.T("Si-Card già abbinata."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If cmbCategoria.SelectedItem Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Coppie(card) = CStr(cmbCategoria.SelectedItem)
        txtCard.Text = ""
        Mostra()
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        Dim i = lstCoppie.SelectedIndex
        If i < 0 Then Exit Sub
        Dim carte As New List(Of Integer)(Coppie.Keys)
        Coppie.Remove(carte(i))
        Mostra()
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Gara.CategorieProva.Clear()
        For Each card As Integer In Coppie.Keys
            Gara.CategorieProva(card) = Coppie(card)
        Next
        DialogResult = DialogResult.OK
    End Sub

End Class
