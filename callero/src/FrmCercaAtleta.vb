' A race dialog that finds an athlete by typed name or bib number and, on confirmation, builds a
' change record assigning the card number passed to the constructor to that athlete. Name lookup
' (Carica) and bib lookup (CaricaPettorale) run when their field is left or Enter is pressed. Each
' lookup fills the other fields and sets Atleta on a match, or clears the fields and sets Atleta
' to Nothing. cmdModifica turns the current Atleta into a DatiModifica and sets DialogResult to
' OK.
Imports Evnovo
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Public Class FrmCercaAtleta

    ''' <summary>
    ''' Stays Nothing unless the confirm button succeeds, so the caller can test it after the dialog
    ''' returns.
    ''' </summary>
    Public Modifica As Dati.DatiModifica = Nothing

    Public Atleta As Dati.DatiAtleta
    Private Card As Integer
    Private Gara As Dati.DatiGara
    Private Progressivo As Integer

    Public Sub New(ByVal datigara As Dati.DatiGara, ByVal callero As Integer, ByVal prog As Integer)

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
        Gara = datigara

        Me.txtCalleRo.Text = callero
        Progressivo = prog
        ' Card keeps the constructor's number and is later used as NewValue, whatever the text box
        ' shows.
        Card = callero


        TxtNome.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        TxtNome.AutoCompleteSource = AutoCompleteSource.CustomSource
        ' Name suggestions come from the race's own list.
        TxtNome.AutoCompleteCustomSource = Gara.AutoCompleteAtleti

    End Sub


    Private Sub Carica()

        Dim atx As Dati.DatiAtleta = Nothing

        ' The loop never stops at a match, so with names equal ignoring case the last athlete
        ' enumerated wins.
        For Each at As Dati.DatiAtleta In Gara.Atleti.Values
            If String.Equals(at.GetNome(), TxtNome.Text, StringComparison.InvariantCultureIgnoreCase) = True Then
                atx = at

            End If
        Next

        If atx Is Nothing Then
            txtCategoria.Text = ""
            ' The displayed card number stays as passed in; Card keeps that value and is
            ' still what gets assigned.
            txtCalleRo.Text = Card

            TxtSocieta.Text = ""
            txtPettorale.Text = ""
            Atleta = Nothing
        Else

            txtPettorale.Text = atx.Pettorale
            TxtSocieta.Text = atx.Societa
            txtCategoria.Text = atx.Categoria

            Atleta = atx
        End If


    End Sub

    Private Sub CaricaPettorale()

        Dim atx As Dati.DatiAtleta = Nothing
        ' A pett of 0 clears everything, whether it was typed or is the fallback given to
        ' ConvertTo.
        Dim pett As Integer = Evnovo.Utils.Instance.ConvertTo(txtPettorale.Text, 0)
        If pett = 0 Then
            txtCategoria.Text = ""
            TxtNome.Text = ""
            TxtSocieta.Text = ""
            Atleta = Nothing
        Else

            For Each at As Dati.DatiAtleta In Gara.Atleti.Values
                ' Bibless athletes are skipped; with pett nonzero here they could never match
                ' anyway.
                If at.Pettorale = 0 Then
                    Continue For
                End If
                ' As in Carica, a later match overwrites an earlier one.
                If at.Pettorale = pett Then
                    atx = at
                End If
            Next

            If atx Is Nothing Then
                txtCategoria.Text = ""
                TxtNome.Text = ""
                TxtSocieta.Text = ""
                Atleta = Nothing

            Else
                Atleta = atx
                ' Unlike Carica, this rewrites the name box with the athlete's own name text.
                TxtNome.Text = Atleta.GetNome()
                TxtSocieta.Text = Atleta.Societa
                txtCategoria.Text = Atleta.Categoria

            End If
        End If


    End Sub


    Private Sub TxtNome_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtNome.Leave
        Carica()
    End Sub


    Private Sub TxtNome_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNome.KeyUp
        If e.KeyCode = Keys.Enter Then
            Carica()
        End If
    End Sub

    Private Sub txtPettorale_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPettorale.Leave

        CaricaPettorale()

    End Sub


    Private Sub txtPettorale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPettorale.KeyUp
        If e.KeyCode = Keys.Enter Then
            CaricaPettorale()
        End If
    End Sub

    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click
        ' Atleta reflects only the most recent lookup, and any failed lookup resets it.
        If Atleta Is Nothing Then
            MessageBox.Show(LM.T("Atleta selezionato non valido"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If


        Modifica = New Dati.DatiModifica
        Modifica.Prog = Me.Progressivo
        Modifica.Id = Atleta.MyId
        Modifica.Tipo = TypeModifica.CalleRo
        ' The athlete's current value is stored next to the new one, for example OldValue 12 and
        ' NewValue Card = 40.
        Modifica.OldValue = Atleta.CalleRo
        Modifica.NewValue = Card

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub


    Private Sub FrmCercaAtleta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Translates the form's texts before it is shown.
        LM.Translate(Me)
    End Sub

End Class
