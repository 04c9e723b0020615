' Lets the user find an athlete by name or by bib number and turns the choice into a DatiModifica
' that moves that athlete to the CalleRo number given at construction. Leave and Enter on each
' text box run the name lookup (Carica) or the bib lookup (CaricaPettorale). These fill the other
' fields and set Atleta, or clear them when nothing matches. cmdModifica then records the
' athlete's old CalleRo, the new one and the progressive number, and closes with OK; Modifica
' stays Nothing otherwise.
Imports Evnovo
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Public Class FrmCercaAtleta
    Public Modifica As DatiModifica = Nothing
    Public Atleta As DatiAtleta

    Private Card As Integer
    Private Gara As DatiGara
    Private Progressivo As Integer
    ''' <summary>
    ''' Set while a lookup runs, so a second Enter or Leave does not start another one, including
    ''' events handled while the modal choice dialog is open.
    ''' </summary>
    Private InProgress As Boolean = False

    Public Sub New(ByVal datigara As DatiGara, ByVal callero As Integer, ByVal prog As Integer)

        InitializeComponent()

        Gara = datigara
        txtCalleRo.Text = callero.ToString
        Progressivo = prog
        Card = callero

        TxtNome.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        TxtNome.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        TxtNome.AutoCompleteCustomSource = Gara.AutoCompleteAtleti
    End Sub

    Private Sub Carica()
        If InProgress Then Exit Sub
        InProgress = True
        Dim atl As DatiAtleta = Nothing
        Dim lista As New List(Of DatiAtleta)
        For Each at As DatiAtleta In Gara.Atleti.Values
            ' Matches on the whole name, ignoring case. With one match atl is that athlete; with
            ' several, the list goes to FrmCardDoppia.
            If String.Equals(at.GetNome, TxtNome.Text, StringComparison.InvariantCultureIgnoreCase) Then
                atl = at
                lista.Add(at)
            End If
        Next
        If lista.Count > 1 Then
            Dim frm As New FrmCardDoppia(Gara, lista)
            frm.ShowDialog()
            ' If the choice dialog is closed without a pick, its Atleta is Nothing and the fields
            ' are cleared below.
            atl = frm.Atleta
            frm.Dispose()
        End If
        If atl Is Nothing Then
            txtCategoria.Text = ""
            txtCalleRo.Text = Card.ToString
            TxtSocieta.Text = ""
            txtPettorale.Text = ""
            Atleta = Nothing
            ' The flag must be reset on every exit path, otherwise later lookups are blocked.
            InProgress = False
            Exit Sub
        End If
        txtPettorale.Text = atl.Pettorale.ToString
        TxtSocieta.Text = atl.Societa
        txtCategoria.Text = atl.Categoria
        Atleta = atl
        cmdModifica.Focus()
        InProgress = False
    End Sub

    Private Sub CaricaPettorale()
        If InProgress Then Exit Sub
        InProgress = True
        Dim atl As DatiAtleta = Nothing
        ' Non-numeric text converts to 0 and, like an empty box, clears the fields.
        Dim current As Integer = Utils.Instance.ConvertTo(txtPettorale.Text, 0)
        If current = 0 Then
            txtCategoria.Text = ""
            TxtNome.Text = ""
            TxtSocieta.Text = ""
            Atleta = Nothing
            InProgress = False
            Exit Sub
        End If
        For Each at As DatiAtleta In Gara.Atleti.Values
            ' Athletes with bib 0 never match; if several share the bib, the last one seen wins.
            If at.Pettorale = 0 Then Continue For
            If at.Pettorale = current Then
                atl = at
            End If
        Next
        If atl Is Nothing Then
            txtCategoria.Text = ""
            TxtNome.Text = ""
            TxtSocieta.Text = ""
            Atleta = Nothing
            InProgress = False
            Exit Sub
        End If
        Atleta = atl
        TxtNome.Text = Atleta.GetNome
        TxtSocieta.Text = Atleta.Societa
        txtCategoria.Text = Atleta.Categoria
        cmdModifica.Focus()
        InProgress = False
    End Sub
    Private Sub TxtNome_Leave(sender As Object, e As EventArgs) Handles TxtNome.Leave
        Carica()
    End Sub

    Private Sub TxtNome_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNome.KeyUp
        If e.KeyCode = Keys.Enter Then Carica()
    End Sub

    Private Sub txtPettorale_Leave(sender As Object, e As EventArgs) Handles txtPettorale.Leave
        CaricaPettorale()
    End Sub

    Private Sub txtPettorale_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPettorale.KeyUp
        If e.KeyCode = Keys.Enter Then CaricaPettorale()
    End Sub

    Private Sub cmdModifica_Click(sender As System.Object, e As System.EventArgs) Handles cmdModifica.Click

        If Atleta Is Nothing Then
            MessageBox.Show(LM.T("Atleta selezionato non valido"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Modifica = New DatiModifica
        Modifica.Prog = Progressivo
        Modifica.Id = Atleta.MyId
        Modifica.Tipo = TypeModifica.CalleRo

        ' The old value is the athlete's present CalleRo and the new value is Card, for example 12
        ' to 7.
        Modifica.OldValue = Atleta.CalleRo.ToString
        Modifica.NewValue = Card.ToString

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub FrmCercaAtleta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

End Class
