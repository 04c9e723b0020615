Imports Obterex.Engine.Compare
Imports Obterex.Engine.Dati

''' <summary>
''' Start order of a category's grid. Moving an athlete swaps its start slot (time and grid
''' position) with its neighbour's; a base list reorders the whole category over the same slots.
''' </summary>
Public Class FrmOrdineGriglia

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Property Categoria As DatiCategoria
        Get
            Return TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        End Get
    End Property

    Private Class Voce
        Public Atleta As DatiAtleta
        Public Overrides Function ToString() As String
            Return String.Format("{0} - {1}", Engine.Utils.Instance.TsToString(Atleta.TempoPartenza), Atleta.GetNome())
        End Function
    End Class

    Private Sub FrmOrdineGriglia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next
        If cmbCategoria.Items.Count > 0 Then cmbCategoria.SelectedIndex = 0
    End Sub

    Private Sub cmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategoria.SelectedIndexChanged
        Carica(-1)
    End Sub

    Private Sub Carica(seleziona As Integer)
        lstAtleti.Items.Clear()
        If Categoria Is Nothing Then Exit Sub
        For Each at As DatiAtleta In Gara.OrdinaTempiGriglia(Categoria)
            lstAtleti.Items.Add(New Voce With {.Atleta = at})
        Next
        If seleziona >= 0 AndAlso seleziona < lstAtleti.Items.Count Then lstAtleti.SelectedIndex = seleziona
    End Sub

    Private Sub Sposta(verso As Integer)
        Dim i = lstAtleti.SelectedIndex
        If i < 0 Then
            MessageBox.Show(LM.T("Selezionare un atleta."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim j = i + verso
        If j < 0 OrElse j >= lstAtleti.Items.Count Then Exit Sub
        Dim a = CType(lstAtleti.Items(i), Voce).Atleta
        Dim b = CType(lstAtleti.Items(j), Voce).Atleta
        Dim tempo = a.TempoPartenza
        Dim pos = a.PosizioneGriglia
        a.TempoPartenza = b.TempoPartenza
        a.PosizioneGriglia = b.PosizioneGriglia
        b.TempoPartenza = tempo
        b.PosizioneGriglia = pos
        Carica(j)
    End Sub

    Private Sub cmdSu_Click(sender As Object, e As EventArgs) Handles cmdSu.Click
        Sposta(-1)
    End Sub

    Private Sub cmdGiu_Click(sender As Object, e As EventArgs) Handles cmdGiu.Click
        Sposta(1)
    End Sub

    Private Sub cmdListaBase_Click(sender As Object, e As EventArgs) Handles cmdListaBase.Click
        Dim cat = Categoria
        If cat Is Nothing Then Exit Sub
        Dim f As New FrmSelListaBase(cat.ListaBase)
        f.ShowDialog()
        If f.Lista Is Nothing Then Exit Sub
        Dim slot = Gara.OrdinaTempiGriglia(cat)
        Dim tempi As New List(Of TimeSpan)
        Dim posizioni As New List(Of Integer)
        For Each at As DatiAtleta In slot
            tempi.Add(at.TempoPartenza)
            posizioni.Add(at.PosizioneGriglia)
        Next
        Dim ordine As New List(Of DatiAtleta)(slot)
        ordine.Sort(New OrdineListaBase(f.Lista))
        If f.ListaInvertita Then ordine.Reverse()
        For i As Integer = 0 To ordine.Count - 1
            ordine(i).TempoPartenza = tempi(i)
            ordine(i).PosizioneGriglia = posizioni(i)
        Next
        Carica(-1)
    End Sub

    Private Sub FrmOrdineGriglia_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmMain.Instance.ModificaFile()
    End Sub

End Class
