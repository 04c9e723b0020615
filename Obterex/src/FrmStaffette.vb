Imports Obterex.Engine.Dati

''' <summary>
''' Relay teams and groups of one category: a team's legs are shown as ucAtletaStaffetta slots and
''' filled with the category's unassigned athletes, by drag and drop or with the Aggiungi button.
''' </summary>
Public Class FrmStaffette

    ''' <summary>
    ''' What follows a leg when ucAtletaStaffetta swaps two athletes; set in frmScambiaDatiStaffette.
    ''' Start time, course and bib belong to the leg, the Si-Card to the athlete.
    ''' </summary>
    Public Shared SpostaPartenza As Boolean = True
    Public Shared SpostaPercorso As Boolean = True
    Public Shared SpostaPettorale As Boolean = True
    Public Shared SpostaCallero As Boolean = False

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

    Private ReadOnly Property Staffetta As DatiStaffetta
        Get
            Return TryCast(lstStaffette.SelectedItem, DatiStaffetta)
        End Get
    End Property

    Private Sub FrmStaffette_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next
        If cmbCategoria.Items.Count > 0 Then cmbCategoria.SelectedIndex = 0
    End Sub

    Private Sub cmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategoria.SelectedIndexChanged
        CaricaStaffette(Nothing)
    End Sub

    ''' <summary>
    ''' Teams of the category, and teams still without athletes (they take the category of their
    ''' first athlete).
    ''' </summary>
    Private Sub CaricaStaffette(seleziona As DatiStaffetta)
        lstStaffette.Items.Clear()
        For Each sta As DatiStaffetta In Gara.Staffette.Values
            Dim cat = sta.GetCategoria(Gara)
            If cat Is Nothing OrElse cat Is Categoria Then lstStaffette.Items.Add(sta)
        Next
        If seleziona IsNot Nothing AndAlso lstStaffette.Items.Contains(seleziona) Then lstStaffette.SelectedItem = seleziona
        CaricaFrazioni()
        CaricaAtleti()
    End Sub

    Private Sub CaricaAtleti()
        lstAtleti.Items.Clear()
        If Categoria Is Nothing Then Exit Sub
        Dim assegnati = Helpers.Instance.GetAtletiAssegantiStaffette()
        For Each at As DatiAtleta In Gara.GetAtletiCategoria(Categoria)
            If Not assegnati.Contains(at) Then lstAtleti.Items.Add(at)
        Next
    End Sub

    ''' <summary>
    ''' One slot per leg of the category; a slot without athlete is the drop area.
    ''' </summary>
    Private Sub CaricaFrazioni()
        pnlFrazioni.Controls.Clear()
        If Staffetta Is Nothing OrElse Categoria Is Nothing Then Exit Sub
        Dim atleti As New List(Of DatiAtleta)(Staffetta.GetAtleti(Gara))
        For i As Integer = 0 To Math.Max(Categoria.Frazionisti, atleti.Count) - 1
            Dim uc As New ucAtletaStaffetta
            uc.Staffetta = Staffetta
            uc.Atleta = If(i < atleti.Count, atleti(i), Nothing)
            AddHandler uc.UpdateChanged, AddressOf StaffettaModificata
            pnlFrazioni.Controls.Add(uc)
        Next
    End Sub

    Private Sub StaffettaModificata(sta As DatiStaffetta, atleta As DatiAtleta)
        ' The slot raising the event is rebuilt, so the reload waits until its handler has ended.
        BeginInvoke(New MethodInvoker(Sub() CaricaStaffette(sta)))
    End Sub

    Private Sub lstStaffette_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstStaffette.SelectedIndexChanged
        If Staffetta IsNot Nothing Then txtNome.Text = Staffetta.Nome
        CaricaFrazioni()
    End Sub

    Private Sub cmdNuova_Click(sender As Object, e As EventArgs) Handles cmdNuova.Click
        If txtNome.Text.Trim = "" Then
            MessageBox.Show(LM.T("Inserire il nome della staffetta."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim sta As New DatiStaffetta(Gara)
        sta.Nome = txtNome.Text.Trim
        Gara.AddStaffetta(sta)
        CaricaStaffette(sta)
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        If Staffetta Is Nothing Then Exit Sub
        If MessageBox.Show(LM.T("Eliminare la staffetta '{0}'?", Staffetta.Nome), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        Gara.Staffette.Remove(Staffetta.MyId)
        CaricaStaffette(Nothing)
    End Sub

    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        Dim sta = Staffetta
        If sta Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una staffetta."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim scelti As New List(Of DatiAtleta)
        For Each at As DatiAtleta In lstAtleti.SelectedItems
            scelti.Add(at)
        Next
        For Each at As DatiAtleta In scelti
            If sta.NumeroAtleti >= Categoria.Frazionisti Then
                MessageBox.Show(LM.T("Staffetta completa."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit For
            End If
            sta.Atleti.Add(at.MyId)
        Next
        CaricaStaffette(sta)
    End Sub

    ''' <summary>
    ''' The athlete is dragged as "AT" and its id, the text the slots of ucAtletaStaffetta accept.
    ''' </summary>
    Private Sub lstAtleti_MouseMove(sender As Object, e As MouseEventArgs) Handles lstAtleti.MouseMove
        Dim at = TryCast(lstAtleti.SelectedItem, DatiAtleta)
        If e.Button <> MouseButtons.Left OrElse at Is Nothing Then Exit Sub
        lstAtleti.DoDragDrop("AT" & at.MyId.ToString(), DragDropEffects.All)
    End Sub

    ''' <summary>
    ''' A relay bib gives the team its number and each leg its bib and, when the bib lists them,
    ''' its course.
    ''' </summary>
    Private Sub cmdPettorale_Click(sender As Object, e As EventArgs) Handles cmdPettorale.Click
        Dim sta = Staffetta
        If sta Is Nothing OrElse Categoria Is Nothing Then Exit Sub
        Dim f As New frmPettoraliStaffetta(Categoria)
        If f.ShowDialog() <> DialogResult.OK Then Exit Sub
        sta.Pettorale = f.Pettorale
        For Each at As DatiAtleta In sta.GetAtleti(Gara)
            at.Pettorale = AssegnaPercorsi.Instance.GetPettorale(f.Pettorale, at.Frazione, Gara.PettStaffettaXXXS)
            If f.PettoraleStaffetta IsNot Nothing AndAlso at.Frazione <= f.PettoraleStaffetta.Percorsi.Count Then
                at.Percorso = f.PettoraleStaffetta.Percorsi(at.Frazione - 1)
            End If
        Next
        CaricaStaffette(sta)
    End Sub

    Private Sub cmdDuplica_Click(sender As Object, e As EventArgs) Handles cmdDuplica.Click
        Dim f As New frmDuplicaAtletiStaffetta
        f.Staffetta = Staffetta
        If f.ShowDialog() = DialogResult.OK Then CaricaStaffette(Staffetta)
    End Sub

    Private Sub cmdOpzioni_Click(sender As Object, e As EventArgs) Handles cmdOpzioni.Click
        Dim f As New frmScambiaDatiStaffette
        f.ShowDialog()
    End Sub

    Private Sub FrmStaffette_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        frmMain.Instance.ModificaFile()
    End Sub

End Class
