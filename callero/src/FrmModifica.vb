' Dialog that changes either the card number (CalleRo) or the category of one athlete in a race,
' and records the change. The constructor picks the mode from the given type, hides the unused
' input and preselects the athlete holding the given card. The name, bib and card boxes each look
' up an athlete on Enter or when focus leaves. Each lookup fills the other boxes and sets the
' shared Atleta field, which cmdModifica requires. On confirmation the athlete is changed in
' place, a DatiModifica with old and new values is stored in Modifica, and the form closes.
Imports Obterex.Engine
Imports Evnovo

Public Class FrmModifica

    ''' <summary>
    ''' Stays Nothing unless a change is confirmed, so after the form closes it is still Nothing
    ''' when the user gave up or a check failed.
    ''' </summary>
    Public Modifica As Dati.DatiModifica = Nothing
    Dim Gara As Dati.DatiGara
    ''' <summary>
    ''' Athlete found by the latest lookup. Any failed lookup resets it to Nothing, which makes
    ''' cmdModifica refuse to proceed.
    ''' </summary>
    Dim Atleta As Dati.DatiAtleta
    Dim Tipo As Enums.TypeModifica
    ''' <summary>
    ''' Only copied into each DatiModifica as Prog.
    ''' </summary>
    Dim Progressivo As Integer

    Public Sub New(ByVal tipo As Enums.TypeModifica, ByVal card As Integer, ByVal datigara As Dati.DatiGara, ByVal prog As Integer)

        Me.InitializeComponent()
        Gara = datigara
        Me.Tipo = tipo
        Progressivo = prog

        ' In Categoria mode the category label and combo move up to the hidden card fields'
        ' positions, so the form shows no gap.
        Select Case Me.Tipo

            Case Enums.TypeModifica.CalleRo

                lblNuovaCategoria.Visible = False
                cmbNuovaCategoria.Visible = False
                txtNuovaCard.Text = card

            Case Enums.TypeModifica.Categoria

                lblNuovaCard.Visible = False
                txtNuovaCard.Visible = False
                lblNuovaCategoria.Top = lblNuovaCard.Top
                cmbNuovaCategoria.Top = txtNuovaCard.Top
                Me.Text = "Modifica Categoria"

                Me.cmbNuovaCategoria.Items.Clear()
                For Each c As Dati.DatiCategoria In Gara.Categorie.Values
                    Me.cmbNuovaCategoria.Items.Add(c.Nome)
                Next

                cmbNuovaCategoria.Focus()

        End Select

        ' The current card is set before CaricaCard runs, so the dialog opens with the athlete
        ' holding that card already loaded. A card of 0 leaves every field empty and Atleta
        ' Nothing.
        txtCardAttuale.Text = card

        Me.CaricaCard()

        ' Suggestions come from the race's athlete name list, and Carica then looks for an exact
        ' name among those athletes.
        TxtNome.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        TxtNome.AutoCompleteSource = AutoCompleteSource.CustomSource
        TxtNome.AutoCompleteCustomSource = Gara.AutoCompleteAtleti

    End Sub

#Region "funzioni Form"


    ''' <summary>
    ''' Looks up by full name, ignoring case under invariant rules. The loop does not stop at the
    ''' first hit, so when two athletes share a name the last one in Gara.Atleti wins. With no
    ''' match, every other box, including the card, is cleared and Atleta becomes Nothing.
    ''' </summary>
    Private Sub Carica()

        Dim attleta As Dati.DatiAtleta = Nothing
        For Each a As Dati.DatiAtleta In Gara.Atleti.Values
            If String.Equals(a.GetNome, TxtNome.Text, StringComparison.InvariantCultureIgnoreCase) Then
                attleta = a
            End If
        Next

        If attleta Is Nothing Then
            txtCategoria.Text = ""
            txtCardAttuale.Text = ""
            TxtSocieta.Text = ""
            txtPettorale.Text = ""
            Atleta = Nothing
        Else
            txtPettorale.Text() = attleta.Pettorale
            txtCardAttuale.Text() = attleta.CalleRo
            TxtSocieta.Text = attleta.Societa
            txtCategoria.Text() = attleta.Categoria
            Atleta = attleta
        End If

    End Sub


    Private Sub CaricaPettorale()

        Dim attleta As Dati.DatiAtleta = Nothing
        ' Text that converts to 0 clears the form without searching. Athletes with bib 0 are
        ' skipped in the loop, so they can never be selected by bib.
        Dim Pettorale As Integer = Evnovo.Utils.Instance.ConvertTo(txtPettorale.Text, 0)

        If Pettorale = 0 Then
            txtCategoria.Text = ""
            TxtNome.Text = ""
            txtCardAttuale.Text = ""
            TxtSocieta.Text = ""
            Atleta = Nothing

        Else
            ' As in Carica, the last athlete carrying the bib wins.
            For Each a As Dati.DatiAtleta In Gara.Atleti.Values
                If a.Pettorale = 0 Then Continue For
                If a.Pettorale = Pettorale Then attleta = a
            Next

            If attleta Is Nothing Then
                txtCategoria.Text = ""
                TxtNome.Text = ""
                txtCardAttuale.Text = ""
                TxtSocieta.Text = ""
                Atleta = Nothing
            Else
                Atleta = attleta
                TxtNome.Text = Atleta.GetNome
                txtCardAttuale.Text() = Atleta.CalleRo
                TxtSocieta.Text = Atleta.Societa
                txtCategoria.Text() = Atleta.Categoria
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same pattern as CaricaPettorale but keyed on the card number. The constructor also calls it
    ''' to preselect the athlete.
    ''' </summary>
    Private Sub CaricaCard()

        Dim attleta As Dati.DatiAtleta = Nothing
        Dim Code As Integer = Evnovo.Utils.Instance.ConvertTo(txtCardAttuale.Text, 0)

        If Code = 0 Then
            txtCategoria.Text = ""
            TxtNome.Text = ""
            TxtSocieta.Text = ""
            txtPettorale.Text = ""
            Atleta = Nothing

        Else
            For Each a As Dati.DatiAtleta In Gara.Atleti.Values
                If a.CalleRo = 0 Then Continue For
                If a.CalleRo = Code Then attleta = a
            Next

            If attleta Is Nothing Then
                txtCategoria.Text = ""
                TxtNome.Text = ""
                TxtSocieta.Text = ""
                txtPettorale.Text = ""
                Atleta = Nothing
            Else
                Atleta = attleta
                TxtNome.Text = Atleta.GetNome
                txtPettorale.Text() = Atleta.Pettorale
                TxtSocieta.Text = Atleta.Societa
                txtCategoria.Text() = Atleta.Categoria
            End If
        End If

    End Sub


#End Region

#Region "evtents"

    Private Sub TxtNome_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNome.Leave
        Carica()
    End Sub

    Private Sub TxtNome_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TxtNome.KeyUp
        If e.KeyCode = Keys.Enter Then
            Carica()
        End If
    End Sub


    Private Sub txtPettorale_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPettorale.Leave
        CaricaPettorale()
    End Sub

    Private Sub txtPettorale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPettorale.KeyUp
        If e.KeyCode = Keys.Enter Then
            CaricaPettorale()
        End If
    End Sub

    Private Sub txtCardAttuale_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCardAttuale.Leave
        CaricaCard()
    End Sub

    Private Sub txtCardAttuale_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCardAttuale.KeyUp
        If e.KeyCode = Keys.Enter Then
            CaricaCard()
        End If
    End Sub


    ''' <summary>
    ''' Each check returns early, leaving Modifica Nothing and the form open. Only a full pass
    ''' through one branch reaches Me.Close.
    ''' </summary>
    Private Sub cmdModifica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModifica.Click

        If Atleta Is Nothing Then
            MessageBox.Show(LM.T("Atleta selezionato non valido"), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        Select Case Tipo

            Case Enums.TypeModifica.CalleRo

                Dim card As Integer = Evnovo.Utils.Instance.ConvertTo(txtNuovaCard.Text, 0)

                If card = 0 Then
                    MessageBox.Show(LM.T("Verificare nuovo numero card."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

                ' For example, if the athlete already holds card 57 and 57 is entered, nothing is
                ' recorded.
                If card = Atleta.CalleRo Then
                    MessageBox.Show(LM.T("Il nuovo numero di card è uguale a quello vecchio."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

                ' Every athlete already using the new card raises its own Yes/No prompt. If two
                ' athletes hold card 57, the user must answer Yes twice, and any No aborts with
                ' nothing changed. The selected athlete never matches here, because the check
                ' above guarantees its card differs.
                For Each a As Dati.DatiAtleta In Gara.Atleti.Values

                    If a.CalleRo = 0 Then Continue For

                    If a.CalleRo = card Then

                        If MessageBox.Show(LM.T("Callero '{0}' già usata per '{1}' continuare con la modifica?", card, a), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                            Return
                        End If

                    End If
                Next

                ' OldValue must be read before CalleRo is overwritten below, or the record would
                ' hold the new card twice.
                Me.Modifica = New Dati.DatiModifica
                Modifica.Prog = Progressivo
                Modifica.Id = Atleta.MyId
                Modifica.Tipo = Enums.TypeModifica.CalleRo
                Modifica.OldValue = Atleta.CalleRo
                Modifica.NewValue = card
                Atleta.CalleRo = card

            Case Enums.TypeModifica.Categoria

                ' The combo text is used, so a typed name not in the list is accepted as long as
                ' it is non-empty and differs from the current category.
                Dim categoria As String = cmbNuovaCategoria.Text

                If String.IsNullOrEmpty(categoria) Then
                    MessageBox.Show(LM.T("Selezionare la nuova categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

                If categoria = Atleta.Categoria Then
                    MessageBox.Show(LM.T("La nuova categoria è uguale a quella vecchia."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If

                Me.Modifica = New Dati.DatiModifica
                Modifica.Prog = Progressivo
                Modifica.Id = Atleta.MyId
                Modifica.Tipo = Enums.TypeModifica.Categoria
                ' Read before Atleta.Categoria is overwritten two lines below, the same ordering
                ' the card branch relies on.
                Modifica.OldValue = Atleta.Categoria
                Modifica.NewValue = categoria

                Atleta.Categoria = categoria

        End Select

        Me.Close()

    End Sub

#End Region

    Private Sub FrmModifica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs on Load, after the constructor has already set the caption in Categoria mode.
        LM.Translate(Me)
    End Sub
End Class
