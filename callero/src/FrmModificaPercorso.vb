' Lets the user change an athlete's route within a race and records the change for the caller. The
' constructor stores the athlete, race, times and progressive number, then shows the athlete's
' details. On load, the form suggests the first valid route and fills the list with the category's
' routes. Either button passes a route to ModificaPercorso, which builds the change record,
' updates the athlete and closes the form.
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Public Class FrmModificaPercorso
    ''' <summary>
    ''' Stays Nothing unless a route is confirmed, so after the form closes the caller can tell
    ''' whether anything changed.
    ''' </summary>
    Public Modifica As DatiModifica = Nothing
    Dim Gara As DatiGara
    Dim Atleta As DatiAtleta
    Dim Progressivo As Integer
    Dim Tempi As DatiSITempi

    Public Sub New(ByVal atleta As DatiAtleta, datigara As DatiGara, ByVal tempi As DatiSITempi, prog As Integer)
        ' La chiamata è richiesta da Progettazione Windows Form.
        InitializeComponent()
        ' Aggiungere il codice di inizializzazione dopo la chiamata a InitializeComponent()
        Gara = datigara
        Progressivo = prog
        Me.Atleta = atleta
        Me.Tempi = tempi
        Carica()
    End Sub

    Private Sub Carica()
        Me.TxtNome.Text = Atleta.NomeCompleto
        Me.txtPettorale.Text = Atleta.Pettorale
        Me.txtCardAttuale.Text = Atleta.CalleRo
        Me.TxtSocieta.Text = Atleta.Societa
        Me.txtCategoria.Text = Atleta.Categoria
        Me.Atleta = Atleta
    End Sub

    Private Sub CaricaPropabile()
        Dim p As DatiPercorso = CaricaPropabileEx()
        If p IsNot Nothing Then
            txtPercorsoSuggerito.Text = p.Nome
            ' The suggestion button is enabled only here, when a matching route was found.
            cmdModificaProbabile.Enabled = True
        End If
    End Sub

    Private Sub CaricaPercorsi()
        Dim c = Gara.GetCategoria(Atleta.Categoria)
        If c Is Nothing Then
            Exit Sub
        End If
        For Each percorso As String In c.Percorsi
            Me.cmbPercorso.Items.Add(percorso)
        Next
    End Sub

    ''' <summary>
    ''' Returns the first route, in the category's listed order, that Gara.PercorsoValido accepts
    ''' for the times in Tempi; it returns Nothing if the category is unknown or no route matches.
    ''' </summary>
    Private Function CaricaPropabileEx() As DatiPercorso

        Dim c = Gara.GetCategoria(Atleta.Categoria)
        If c Is Nothing Then Return Nothing

        For Each p As String In c.Percorsi
            Dim dp = Gara.GetPercorso(p)
            If Gara.PercorsoValido(dp, Tempi) Then
                Return dp
            End If
        Next
        Return Nothing
    End Function

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        If String.IsNullOrEmpty(cmbPercorso.Text) Then
            MessageBox.Show(LM.T("Inserire un percorso."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' The text is checked against every route of the race, not just the category's list.
        Dim p = Gara.GetPercorso(cmbPercorso.Text)
        If p Is Nothing Then
            MessageBox.Show(LM.T("Percorso non trovato nella gara."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ModificaPercorso(cmbPercorso.Text)
    End Sub

    Private Sub ModificaPercorso(percorso As String)
        Modifica = New DatiModifica()
        Modifica.Prog = Progressivo
        Modifica.Id = Atleta.MyId
        Modifica.Tipo = TypeModifica.Percorso
        ' The old route is read before Atleta.Percorso is overwritten below.
        Modifica.OldValue = Atleta.Percorso
        Modifica.NewValue = percorso
        Atleta.Percorso = percorso
        Close()
    End Sub

    Private Sub FrmModificaPercorso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        CaricaPropabile()
        CaricaPercorsi()
    End Sub

    Private Sub cmdModificaProbabile_Click(sender As Object, e As EventArgs) Handles cmdModificaProbabile.Click
        ' No existence check is needed here, since the suggestion came from Gara.GetPercorso.
        ModificaPercorso(txtPercorsoSuggerito.Text)
    End Sub
End Class
