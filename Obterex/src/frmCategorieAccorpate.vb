Imports Obterex.Engine.Dati

''' <summary>
''' Merged categories: several categories printed and ranked as one, with the print options of
''' each merge. Their member categories are picked in frmMultiCategorie.
''' </summary>
Public Class frmCategorieAccorpate

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Property Accorpata As DatiCategoriaAccorpata
        Get
            Return TryCast(lstAccorpate.SelectedItem, DatiCategoriaAccorpata)
        End Get
    End Property

    Private Sub frmCategorieAccorpate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        CaricaLista(Nothing)
    End Sub

    Private Sub CaricaLista(seleziona As DatiCategoriaAccorpata)
        lstAccorpate.Items.Clear()
        For Each acc As DatiCategoriaAccorpata In Gara.Accorpate
            lstAccorpate.Items.Add(acc)
        Next
        If seleziona IsNot Nothing Then lstAccorpate.SelectedItem = seleziona
    End Sub

    Private Sub lstAccorpate_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstAccorpate.SelectedIndexChanged
        Dim acc = Accorpata
        If acc Is Nothing Then Exit Sub
        txtNome.Text = acc.Nome
        txtNomeBreve.Text = acc.NomeBreve
        chkStampaGriglia.Checked = acc.StampaGriglia
        chkStampaClassifica.Checked = acc.StampaClassifica
        chkStampaGriglieSingole.Checked = acc.StampaGriglieSingole
        chkStampaClassificheSingole.Checked = acc.StampaClassificheSingole
        chkStampaNomeGriglie.Checked = acc.StampaNomeGriglie
        chkLudico.Checked = acc.Ludico
        lblCategorie.Text = String.Join(", ", acc.Categorie.ToArray())
    End Sub

    ''' <summary>
    ''' Refuses an empty name or one held by another merged category; otherwise writes the fields.
    ''' </summary>
    Private Function Scrivi(acc As DatiCategoriaAccorpata) As Boolean
        Dim nome = txtNome.Text.Trim
        If nome = "" Then
            MessageBox.Show(LM.T("Inserire il nome."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Dim altra = Gara.Accorpate.Find(Function(a) a.Nome = nome)
        If altra IsNot Nothing AndAlso altra IsNot acc Then
            MessageBox.Show(LM.T("Nome '{0}' già presente.", nome), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If acc Is Nothing Then Return True
        acc.Nome = nome
        acc.NomeBreve = txtNomeBreve.Text.Trim
        acc.StampaGriglia = chkStampaGriglia.Checked
        acc.StampaClassifica = chkStampaClassifica.Checked
        acc.StampaGriglieSingole = chkStampaGriglieSingole.Checked
        acc.StampaClassificheSingole = chkStampaClassificheSingole.Checked
        acc.StampaNomeGriglie = chkStampaNomeGriglie.Checked
        acc.Ludico = chkLudico.Checked
        Return True
    End Function

    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        If Not Scrivi(Nothing) Then Exit Sub
        Dim acc As New DatiCategoriaAccorpata
        Scrivi(acc)
        Gara.Accorpate.Add(acc)
        CaricaLista(acc)
    End Sub

    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        Dim acc = Accorpata
        If acc IsNot Nothing AndAlso Scrivi(acc) Then CaricaLista(acc)
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        Dim acc = Accorpata
        If acc Is Nothing Then Exit Sub
        If MessageBox.Show(LM.T("Eliminare la categoria '{0}'?", acc.Nome), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Gara.Accorpate.Remove(acc)
        CaricaLista(Nothing)
    End Sub

    Private Sub cmdCategorie_Click(sender As Object, e As EventArgs) Handles cmdCategorie.Click
        Dim acc = Accorpata
        If acc Is Nothing Then Exit Sub
        Dim f As New frmMultiCategorie(acc)
        If f.ShowDialog() = DialogResult.OK Then CaricaLista(acc)
    End Sub

    Private Sub cmdAnnullaCategoria_Click(sender As Object, e As EventArgs) Handles cmdAnnullaCategoria.Click
        Dim f As New FrmAnnullaCategoria(New List(Of DatiCategoriaAccorpata)(Gara.Accorpate))
        f.ShowDialog()
    End Sub

End Class
