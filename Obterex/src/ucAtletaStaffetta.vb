' A user control for one athlete slot of a relay team. It shows the assigned athlete, or an empty
' drop area when there is none. Dropping an athlete on that area adds its id to the relay's list,
' provided its category matches the relay's. The up, down and delete buttons reorder the id in
' that list or remove it, and moving an athlete can swap selected fields with its neighbour,
' depending on flags on FrmStaffette. Every change raises UpdateChanged so the container can
' refresh.
Imports Obterex.Engine.Dati
Imports Evnovo

Public Class ucAtletaStaffetta

    #Region "Properties"

    ''' <summary>
    ''' Read from the engine singleton on each access, so the control always follows the race
    ''' currently loaded.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private _Staffetta As DatiStaffetta
    ''' <summary>
    ''' Only stored; unlike Atleta, setting it does not redraw anything. Box_DragDrop uses it
    ''' without a null check, so it must be set before drops happen.
    ''' </summary>
    Public Property Staffetta() As DatiStaffetta
        Get
            Return _Staffetta
        End Get
        Set(ByVal value As DatiStaffetta)
            _Staffetta = value
        End Set
    End Property

    Private _Atleta As DatiAtleta
    Public Property Atleta() As DatiAtleta
        Get
            Return _Atleta
        End Get
        Set(ByVal value As DatiAtleta)
            _Atleta = value
            ' Setting the athlete redraws at once; assigning Nothing switches the control to the
            ' empty drop area.
            VisualizzaAtleta(_Atleta)
        End Set
    End Property

#End Region

    #Region "Methods Form"

    Private Sub VisualizzaAtleta(ByVal datiAtleta As DatiAtleta)
        ' Skips drawing when the designer has not yet created the child controls.
        If groupNothing Is Nothing Or GroupAtleta Is Nothing Then Exit Sub

        ' Tests the Atleta property rather than the argument; every caller passes Atleta, so the
        ' two agree.
        If Atleta Is Nothing Then
            groupNothing.Visible = True
            GroupAtleta.Visible = False
        Else
            groupNothing.Visible = False
            GroupAtleta.Visible = True

            lblNome.Text = datiAtleta.GetNome()
            lblPartenza.Text = Engine.Utils.Instance.TsToString(datiAtleta.TempoPartenza)
            lblSocieta.Text = datiAtleta.Societa
            ToolTip1.SetToolTip(lblSocieta, datiAtleta.Societa)
            lblPettorale.Text = datiAtleta.Pettorale.ToString()
            lblCategoria.Text = datiAtleta.Categoria

            ' Trail races show the trail variant in the course label instead of the course.
            If Gara.TipoGara = Engine.Enums.TypeGara.TRAIL Then
                lblPercorso.Text = datiAtleta.VarianteTrail
                lblVariante.Visible = True
            Else
                lblPercorso.Text = datiAtleta.Percorso
                lblPercorsoLabel.Visible = True
            End If
        End If
    End Sub

    #End Region

    #Region "Methods Button"

    Private Sub cmdUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUp.Click
        If Staffetta Is Nothing Or Atleta Is Nothing Then Exit Sub
        ' The relay list holds athlete ids, so the position is found by MyId; -1 means the athlete
        ' is not in the relay.
        Dim index As Integer = Staffetta.Atleti.IndexOf(Atleta.MyId)
        If index <= 0 Then Exit Sub
        ' Example: list [5,8,3] with athlete 8 at position 1. RemoveAt leaves [5,3], index becomes
        ' 0, fields are swapped with athlete 5, and 8 is reinserted at 0, giving [8,5,3].
        Staffetta.Atleti.RemoveAt(index)
        index -= 1
        ScambiaDati(index)
        Staffetta.Atleti.Insert(index, Atleta.MyId)
        RaiseEvent UpdateChanged(Staffetta, Atleta)
    End Sub

    Private Sub cmdDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDown.Click
        If Staffetta Is Nothing Or Atleta Is Nothing Then Exit Sub
        Dim index As Integer = Staffetta.Atleti.IndexOf(Atleta.MyId)
        ' The last position cannot move down.
        If index < 0 OrElse index >= Staffetta.Atleti.Count - 1 Then Exit Sub
        Staffetta.Atleti.RemoveAt(index)
        ' The swap comes before the increment because, after the removal, the old next neighbour
        ' has slid into index. Example: [5,8,3] with 8 at 1 gives [5,3], so the swap is with 3,
        ' and inserting at 2 gives [5,3,8].
        ScambiaDati(index)
        index += 1
        Staffetta.Atleti.Insert(index, Atleta.MyId)
        RaiseEvent UpdateChanged(Staffetta, Atleta)
    End Sub

#Region "Spostamento e Scambio Dati"
    ''' <summary>
    ''' Works on the already shortened list. An index past its end, or an id missing from the race,
    ''' leaves all fields unchanged.
    ''' </summary>
    Private Sub ScambiaDati(ByVal index As Integer)
        If index >= Staffetta.Atleti.Count Then Exit Sub
        Dim idx As Integer = Staffetta.Atleti(index)
        Dim spAtl As DatiAtleta = Nothing
        If Gara.Atleti.TryGetValue(idx, spAtl) Then
            ScambiaDati(Atleta, spAtl)
        End If
    End Sub

    ''' <summary>
    ''' Each group of fields is swapped only when its FrmStaffette flag is on. That way the order
    ''' can change while start times or bibs stay with their slot.
    ''' </summary>
    Private Sub ScambiaDati(ByVal at1 As DatiAtleta, ByVal at2 As DatiAtleta)
        If at1 Is Nothing Then Exit Sub
        If at2 Is Nothing Then Exit Sub

        'Partenza
        If FrmStaffette.SpostaPartenza Then
            Dim ts As TimeSpan = at1.TempoPartenza
            at1.TempoPartenza = at2.TempoPartenza
            at2.TempoPartenza = ts

            Dim flag As Boolean = at1.StaffettaLancio
            at1.StaffettaLancio = at2.StaffettaLancio
            at2.StaffettaLancio = flag
        End If

        'Percorso
        If FrmStaffette.SpostaPercorso Then
            Dim str As String = at1.Percorso
            at1.Percorso = at2.Percorso
            at2.Percorso = str
        End If

        If FrmStaffette.SpostaCallero Then
            Dim si As Integer = at1.CalleRo
            at1.CalleRo = at2.CalleRo
            at2.CalleRo = si
        End If

        If FrmStaffette.SpostaPettorale Then
            Dim a As Integer = at1.Pettorale
            at1.Pettorale = at2.Pettorale
            at2.Pettorale = a
        End If
    End Sub
#End Region

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If Staffetta Is Nothing Or Atleta Is Nothing Then Exit Sub
        Dim QRY As DialogResult = MessageBox.Show(String.Format("Rimuovere l'atleta '{0}' da questa staffetta?", Atleta.GetNome()), "Rimuovi", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If QRY = DialogResult.No Then Exit Sub
        Staffetta.Atleti.Remove(Atleta.MyId)
        ' Clearing the property brings back the empty drop area, so the event then carries Nothing
        ' as the athlete.
        Atleta = Nothing
        RaiseEvent UpdateChanged(Staffetta, Atleta)
    End Sub

    Private Sub Box_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles groupNothing.DragDrop, lblNothing.DragDrop
        ' The dragged text is expected to be "AT" followed by an id. Text that does not convert
        ' yields -1, which is not a race key.
        If Not e.Data.GetDataPresent(DataFormats.StringFormat) Then Exit Sub
        Dim str As String = TryCast(e.Data.GetData(DataFormats.StringFormat), String)
        If String.IsNullOrEmpty(str) Then Exit Sub
        Dim id As Integer = Evnovo.Utils.Instance.ConvertTo(str.Replace("AT", ""), -1)
        If Not Gara.Atleti.ContainsKey(id) Then Exit Sub
        Dim at As DatiAtleta = Gara.Atleti(id)
        ' The relay's category comes from GetCategoria, and later drops must match its name. A
        ' Nothing result stops the drop with a warning.
        If Staffetta.Atleti.Count > 0 Then
            Dim cat As DatiCategoria = Staffetta.GetCategoria(Gara)
            If cat Is Nothing Then
                MessageBox.Show("Verificare categoria primo atleta.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            If at.Categoria <> cat.Nome Then
                MessageBox.Show("Atleta di categoria diversa.", "Errore", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        End If
        Staffetta.Atleti.Add(id)
        Atleta = at
        RaiseEvent UpdateChanged(Staffetta, Atleta)
    End Sub

    Private Sub Box_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles groupNothing.DragOver, lblNothing.DragOver
        ' Any drag over the empty area is accepted; validity is checked only on drop.
        e.Effect = DragDropEffects.All
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        If Atleta Is Nothing Then Exit Sub
        Dim oldC As String = Atleta.Categoria
        ' The dialog edits the same Atleta object, so its changes apply directly.
        Dim frm As frmModificaAtleti = New frmModificaAtleti(Atleta, False, True)
        frm.ShowDialog()
        frm.Dispose()
        ' A category change is undone and the quota recalculated, which keeps the relay's category
        ' unchanged.
        If oldC <> Atleta.Categoria Then
            MessageBox.Show(LM.T("Non è possibile modificare la categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Atleta.Categoria = oldC
            Atleta.RicalcolaQuota(Me.Gara)
        End If
        ' Redrawn every time, since the dialog may have changed other displayed fields.
        VisualizzaAtleta(Atleta)
    End Sub

    #End Region

    ''' <summary>
    ''' Raised after each add, move or delete, with the relay and the athlete now shown.
    ''' </summary>
    Public Event UpdateChanged(ByVal staffetta As DatiStaffetta, ByVal atleta As DatiAtleta)

    Private Sub ucAtletaStaffetta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
