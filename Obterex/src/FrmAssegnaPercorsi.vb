Imports Obterex.Engine.Dati

''' <summary>
''' Courses of the athletes of a multi-course race (relays, one man relay), or the course variants
''' of the runners of a Trail-O relay: set by hand for the selected athletes, or for everyone by
''' AssegnaPercorsi.
''' </summary>
Public Class FrmAssegnaPercorsi

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Property Varianti As Boolean
        Get
            Return AssegnaPercorsi.Instance.VariantiTrail
        End Get
    End Property

    Private Sub FrmAssegnaPercorsi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lvAtleti.Columns.Add(LM.T("Pett."), 50)
        lvAtleti.Columns.Add(LM.T("Nome"), 220)
        lvAtleti.Columns.Add(If(Varianti, LM.T("Variante"), LM.T("Percorso")), 200)
        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next
        If cmbCategoria.Items.Count > 0 Then cmbCategoria.SelectedIndex = 0
    End Sub

    Private Sub cmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategoria.SelectedIndexChanged
        Dim cat = TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        cmbPercorso.Items.Clear()
        If cat Is Nothing Then
        ElseIf Not Varianti Then
            cmbPercorso.Items.AddRange(AssegnaPercorsi.Instance.PercorsiCategoria(cat).ToArray())
        ElseIf Gara.GetPercorso(cat) IsNot Nothing Then
            cmbPercorso.Items.AddRange(Gara.GetPercorso(cat).GetVariantiTrail().ToArray())
        End If
        CaricaAtleti()
    End Sub

    Private Sub CaricaAtleti()
        lvAtleti.Items.Clear()
        Dim cat = TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        If cat Is Nothing Then Exit Sub
        For Each at As DatiAtleta In Gara.GetAtletiCategoria(cat)
            Dim item = lvAtleti.Items.Add(at.Pettorale.ToString())
            item.SubItems.Add(at.GetNome())
            item.SubItems.Add(If(Varianti, at.VarianteTrail, at.Percorso))
            item.Tag = at
        Next
    End Sub

    Private Sub cmdAssegna_Click(sender As Object, e As EventArgs) Handles cmdAssegna.Click
        If cmbPercorso.SelectedItem Is Nothing Then
            MessageBox.Show(LM.T("Selezionare un percorso."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If lvAtleti.SelectedItems.Count = 0 Then
            MessageBox.Show(LM.T("Selezionare almeno un atleta."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        For Each item As ListViewItem In lvAtleti.SelectedItems
            Dim at = CType(item.Tag, DatiAtleta)
            If Varianti Then at.VarianteTrail = CStr(cmbPercorso.SelectedItem) Else at.Percorso = CStr(cmbPercorso.SelectedItem)
        Next
        CaricaAtleti()
    End Sub

    Private Sub cmdAutomatico_Click(sender As Object, e As EventArgs) Handles cmdAutomatico.Click
        Dim scartate = AssegnaPercorsi.Instance.RiassegnaPercorsi()
        CaricaAtleti()
        If scartate.Count > 0 Then
            MessageBox.Show(LM.T("Varianti del percorso insufficienti per i frazionisti delle categorie: {0}", String.Join(", ", scartate.ToArray())), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    Private Sub FrmAssegnaPercorsi_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmMain.Instance.ModificaFile()
    End Sub

End Class
