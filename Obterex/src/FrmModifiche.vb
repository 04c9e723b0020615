Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Quick edits of an athlete's Si-Card, category and course, applied as DatiModifica changes by
''' the race (the log lists what changed). Cards read by a backup station and held by nobody
''' (CardLette) are offered for the card field.
''' </summary>
Public Class FrmModifiche

    ''' <summary>
    ''' Cards read at the stations; set by the caller before the window is shown.
    ''' </summary>
    Public CardLette As List(Of Integer)

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private ReadOnly Property Atleta As DatiAtleta
        Get
            Return TryCast(lstAtleti.SelectedItem, DatiAtleta)
        End Get
    End Property

    Private Sub FrmModifiche_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat.Nome)
        Next
        For Each per As DatiPercorso In Gara.Percorsi.Values
            cmbPercorso.Items.Add(per.Nome)
        Next
        ' Outside multi-course races the course follows the category.
        cmbPercorso.Enabled = Gara.MultiPercorso
        If CardLette IsNot Nothing Then
            For Each card As Integer In CardLette
                If Gara.GetAtletaFromCallero(card) Is Nothing AndAlso Not lstCard.Items.Contains(card) Then lstCard.Items.Add(card)
            Next
        End If
        Cerca()
    End Sub

    Private Sub cmdCerca_Click(sender As Object, e As EventArgs) Handles cmdCerca.Click
        Cerca()
    End Sub

    ''' <summary>
    ''' A number finds the athlete with that bib; other text the athletes whose name contains it.
    ''' </summary>
    Private Sub Cerca()
        lstAtleti.Items.Clear()
        Dim testo = txtCerca.Text.Trim
        Dim pett As Integer
        For Each at As DatiAtleta In Gara.Atleti.Values
            If testo = "" OrElse (Integer.TryParse(testo, pett) AndAlso at.Pettorale = pett) OrElse at.GetNome().IndexOf(testo, StringComparison.CurrentCultureIgnoreCase) >= 0 Then
                lstAtleti.Items.Add(at)
            End If
        Next
        If lstAtleti.Items.Count = 1 Then lstAtleti.SelectedIndex = 0
    End Sub

    Private Sub lstAtleti_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstAtleti.SelectedIndexChanged
        Dim at = Atleta
        If at Is Nothing Then Exit Sub
        txtCard.Text = at.CalleRo.ToString()
        cmbCategoria.SelectedItem = at.Categoria
        cmbPercorso.SelectedItem = at.Percorso
    End Sub

    Private Sub lstCard_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCard.SelectedIndexChanged
        If lstCard.SelectedItem IsNot Nothing Then txtCard.Text = lstCard.SelectedItem.ToString()
    End Sub

    ''' <summary>
    ''' A card that is not a number, or that another athlete holds, is refused and nothing changes.
    ''' </summary>
    Private Sub cmdApplica_Click(sender As Object, e As EventArgs) Handles cmdApplica.Click
        Dim at = Atleta
        If at Is Nothing Then Exit Sub
        Dim card As Integer
        If Not Integer.TryParse(txtCard.Text.Trim, card) OrElse card < 0 Then
            MessageBox.Show(LM.T("Numero Si-Card non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Helpers.Instance.CalleRoGiaPresente(at, card) Then
            MessageBox.Show(LM.T("Si-Card già assegnata a un altro atleta."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim modifiche As New List(Of DatiModifica)
        If card <> at.CalleRo Then modifiche.Add(New DatiModifica With {.Tipo = TypeModifica.CalleRo, .Id = at.MyId, .OldValue = at.CalleRo.ToString(), .NewValue = card.ToString()})
        If cmbCategoria.SelectedItem IsNot Nothing AndAlso CStr(cmbCategoria.SelectedItem) <> at.Categoria Then
            modifiche.Add(New DatiModifica With {.Tipo = TypeModifica.Categoria, .Id = at.MyId, .OldValue = at.Categoria, .NewValue = CStr(cmbCategoria.SelectedItem)})
        End If
        If cmbPercorso.Enabled AndAlso cmbPercorso.SelectedItem IsNot Nothing AndAlso CStr(cmbPercorso.SelectedItem) <> at.Percorso Then
            modifiche.Add(New DatiModifica With {.Tipo = TypeModifica.Percorso, .Id = at.MyId, .OldValue = at.Percorso, .NewValue = CStr(cmbPercorso.SelectedItem)})
        End If
        Dim logs As New List(Of String)
        ' Changes made here carry no sequence number (-1), so all of them are applied.
        Gara.ApplicaModifiche(modifiche, -1, logs)
        ' A new category may carry another fee.
        If modifiche.Exists(Function(m) m.Tipo = TypeModifica.Categoria) Then at.RicalcolaQuota(Gara)
        lstLog.Items.AddRange(logs.ToArray())
        lstCard.Items.Remove(card)
    End Sub

    Private Sub FrmModifiche_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmMain.Instance.ModificaFile()
    End Sub

End Class
