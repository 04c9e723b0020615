''' <summary>
''' Lets the user pick a rental card number that no athlete of the current race holds yet, and
''' exposes it through SelectedCard. Load fills the list, and a click on an item records the number
''' and closes the dialog.
''' </summary>
Public Class FrmScegliCalleRo

    ''' <summary>
    ''' Stays 0 until an item is picked or a caller sets the property.
    ''' </summary>
    Private _SelectedCard As Integer = 0
    ''' <summary>
    ''' Restituisce il CalleRo Selezionato
    ''' </summary>
    Public Property SelectedCard As Integer
        Get
            Return _SelectedCard
        End Get
        Set(ByVal value As Integer)
            _SelectedCard = value
        End Set
    End Property

    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Private Sub FrmScegliCalleRo_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        Dim lst As New List(Of Integer)
        lst.AddRange(Gara.CalleroNoleggio)
        ' Sorting before removal keeps the list in ascending order, so 7, 3, 5 is shown as 3, 5,
        ' 7.
        lst.Sort()
        ' Rimuove i Siard Assegnati
        For Each atleta In Gara.GetListaCompletaAtleti
            If lst.Contains(atleta.CalleRo) Then
                ' Remove drops only the first match, so a card listed twice in CalleroNoleggio
                ' still appears once.
                lst.Remove(atleta.CalleRo)
            End If
        Next
        ' Carica la lista
        For Each val As Integer In lst
            lstLibere.Items.Add(val)
        Next
    End Sub

    Private Sub lstLibere_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstLibere.SelectedIndexChanged
        _SelectedCard = lstLibere.SelectedItem
        ' Setting DialogResult closes a form shown with ShowDialog, so one click picks the card
        ' without pressing OK.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' With nothing selected, SelectedItem is Nothing and converts to 0.
        _SelectedCard = lstLibere.SelectedItem
    End Sub
End Class
