Imports Obterex.Engine.Dati

''' <summary>
''' The race's rental Si-Cards: added one by one or as a range, removed, or imported from a text
''' file (frmImportNumbers). Ok writes the list back, sorted.
''' </summary>
Public Class FrmGestioneCalleRo

    Private Card As New List(Of Integer)

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmGestioneCalleRo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Card.AddRange(Gara.CalleroNoleggio)
        Mostra()
    End Sub

    Private Sub Mostra()
        Card.Sort()
        lstCard.Items.Clear()
        Dim assegnate As Integer = 0
        For Each c As Integer In Card
            lstCard.Items.Add(c)
            If Gara.GetAtletaFromCallero(c) IsNot Nothing Then assegnate += 1
        Next
        lblTotale.Text = LM.T("Totale: {0}{2}Assegnate: {1}", Card.Count, assegnate, vbCrLf)
    End Sub

    Private Sub Aggiungi(c As Integer)
        If c > 0 AndAlso Not Card.Contains(c) Then Card.Add(c)
    End Sub

    ''' <summary>
    ''' Adds Da, or Da to A; card numbers must be positive and A not below Da.
    ''' </summary>
    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        Dim da, a As Integer
        If Not Integer.TryParse(txtDa.Text.Trim, da) OrElse da <= 0 Then
            MessageBox.Show(LM.T("Numero Si-Card non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtA.Text.Trim = "" Then
            a = da
        ElseIf Not Integer.TryParse(txtA.Text.Trim, a) OrElse a < da Then
            MessageBox.Show(LM.T("Numero Si-Card non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        For c As Integer = da To a
            Aggiungi(c)
        Next
        Mostra()
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        For Each c As Integer In lstCard.SelectedItems
            Card.Remove(c)
        Next
        Mostra()
    End Sub

    Private Sub cmdImporta_Click(sender As Object, e As EventArgs) Handles cmdImporta.Click
        Dim f As New frmImportNumbers
        If f.ShowDialog() <> DialogResult.OK Then Exit Sub
        For Each c As Integer In f.ListNumbers
            Aggiungi(c)
        Next
        Mostra()
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Gara.CalleroNoleggio.Clear()
        Gara.CalleroNoleggio.AddRange(Card)
        frmMain.Instance.ModificaFile()
        DialogResult = DialogResult.OK
    End Sub

End Class
