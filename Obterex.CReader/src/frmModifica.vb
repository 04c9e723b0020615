' Lets the user pick a race athlete by name, bib number (Pettorale) or current card, then records
' a change of that athlete's card number or category. The constructor sets the form up for the
' requested change type, fills in the current card and looks it up. Three lookup routines fill the
' other fields and set Atleta, which is the shared selection. cmdModifica_Click checks the input,
' builds the public Modifica, writes the new value onto the athlete and closes. The caller reads
' Modifica after closing; it stays Nothing if the user closes without a valid change.
Imports Obterex.Engine
Imports Evnovo

Public Class FrmModifica
    ''' <summary>
    ''' Read by the caller after the dialog closes; set only by cmdModifica_Click.
    ''' </summary>
    Public Modifica As Engine.Dati.DatiModifica = Nothing
    Private Gara As Engine.Dati.DatiGara
    ''' <summary>
    ''' The athlete most recently found by a lookup; every change is applied to this object.
    ''' </summary>
    Private Atleta As Engine.Dati.DatiAtleta
    Private Tipo As Engine.Enums.TypeModifica
    ''' <summary>
    ''' Copied unchanged into Modifica.Prog.
    ''' </summary>
    Private Progressivo As Integer
    ''' <summary>
    ''' Re-entry guard for Carica and CaricaPettorale. Both move focus to cmdModifica, which fires
    ''' the Leave handler of the field being edited while the routine is still running.
    ''' </summary>
    Private InProgress As Boolean = False
    ''' <summary>
    ''' Lets the first Paint set focus once without stealing it on later repaints.
    ''' </summary>
    Private First As Boolean = True

    Public Sub New(ByVal tipo As Engine.Enums.TypeModifica, ByVal card As Integer, ByVal datigara As Engine.Dati.DatiGara, ByVal prog As Integer)

        ' Chiamata richiesta da progettazione.
        InitializeComponent()

        Gara = datigara
        Me.Tipo = tipo
        Progressivo = prog

        ' Tipo values other than the two handled here leave both input rows visible.
        Select Case Me.Tipo
            Case Engine.Enums.TypeModifica.CalleRo
                lblNuovaCategoria.Visible = False
                cmbNuovaCategoria.Visible = False
                txtNuovaCard.Text = card.ToString()
            Case Engine.Enums.TypeModifica.Categoria
                lblNuovaCard.Visible = False
                txtNuovaCard.Visible = False
                ' Moves the category row up into the hidden card row's place so the form shows no
                ' gap.
                lblNuovaCategoria.Top = lblNuovaCard.Top
                cmbNuovaCategoria.Top = txtNuovaCard.Top
                Me.Text = "Modifica Categoria"
                cmbNuovaCategoria.Items.Clear()
                For Each c In Gara.Categorie.Values
                    cmbNuovaCategoria.Items.Add(c.Nome)
                Next
                cmbNuovaCategoria.Focus()
        End Select

        txtCardAttuale.Text = card.ToString()
        ' Runs the card lookup at once, so the athlete is selected when the dialog opens.
        CaricaCard()

        TxtNome.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        TxtNome.AutoCompleteSource = AutoCompleteSource.CustomSource

        TxtNome.AutoCompleteCustomSource = Gara.AutoCompleteAtleti

        ' The print-anyway button is shown only when the NonStampareCalleRoNT setting is on.
        cmdStampaLoStesso.Visible = My.Forms.FrmMain.Impostazioni.NonStampareCalleRoNT

    End Sub

    ''' <summary>
    ''' Finds athletes whose name matches the typed text, ignoring case.
    ''' </summary>
    Private Sub Carica()
        If InProgress Then Return

        InProgress = True
        Dim AB As Engine.Dati.DatiAtleta = Nothing
        Dim duplicati As New List(Of Engine.Dati.DatiAtleta)

        ' Collects every match rather than stopping at the first one, so the code can detect
        ' shared names.
        For Each ATH In Gara.Atleti.Values
            If String.Equals(ATH.GetNome(), TxtNome.Text, StringComparison.InvariantCultureIgnoreCase) Then
                AB = ATH
                duplicati.Add(ATH)
            End If
        Next

        ' With two or more namesakes the user chooses in FrmCardDoppia. Its Atleta may be Nothing,
        ' which clears the fields below. With one match, AB is already that athlete.
        If duplicati.Count > 1 Then
            Dim fdup As New FrmCardDoppia(Gara, duplicati)
            fdup.ShowDialog()
            AB = fdup.Atleta
            fdup.Dispose()
        End If

        ' The typed name is left in place so the user can correct it.
        If AB Is Nothing Then
            txtCategoria.Text = ""
            txtCardAttuale.Text = ""
            TxtSocieta.Text = ""
            txtPettorale.Text = ""
            Atleta = Nothing
            InProgress = False
            Exit Sub
        End If

        txtPettorale.Text = AB.Pettorale.ToString
        txtCardAttuale.Text = AB.CalleRo.ToString
        TxtSocieta.Text = AB.Societa
        txtCategoria.Text = AB.Categoria
        Atleta = AB
        cmdModifica.Focus()
        InProgress = False

    End Sub

    ''' <summary>
    ''' Looks up the athlete by bib number. A value of 0 is treated as no input.
    ''' </summary>
    Private Sub CaricaPettorale()
        If InProgress Then Return

        InProgress = True
        Dim AB As Engine.Dati.DatiAtleta = Nothing
        Dim pett As Integer = Evnovo.Utils.Instance.ConvertTo(txtPettorale.Text, 0)
        If pett = 0 Then
            txtCategoria.Text = ""
            TxtNome.Text = ""
            txtCardAttuale.Text = ""
            TxtSocieta.Text = ""
            InProgress = False
            Exit Sub
        End If

        ' Athletes with bib 0 are skipped. If several share a bib, the last one found wins.
        For Each ATH In Gara.Atleti.Values
            If ATH.Pettorale = 0 Then
                Continue For
            End If

            If ATH.Pettorale = pett Then
                AB = ATH
            End If
        Next

        If AB Is Nothing Then
            txtCategoria.Text = ""
            TxtNome.Text = ""
            txtCardAttuale.Text = ""
            TxtSocieta.Text = ""
            InProgress = False
            Exit Sub
        End If

        Atleta = AB
        TxtNome.Text = Atleta.GetNome
        txtCardAttuale.Text = Atleta.CalleRo.ToString
        TxtSocieta.Text = Atleta.Societa
        txtCategoria.Text = Atleta.Categoria
        cmdModifica.Focus()
        InProgress = False
    End Sub

    ''' <summary>
    ''' Looks up the athlete by current card, like CaricaPettorale but without the InProgress guard.
    ''' The constructor calls it before any input.
    ''' </summary>
    Private Sub CaricaCard()

        Dim AB As Engine.Dati.DatiAtleta = Nothing
        Dim Card As Integer = Evnovo.Utils.Instance.ConvertTo(txtCardAttuale.Text, 0)
        If Card = 0 Then
            txtCategoria.Text = ""
            TxtNome.Text = ""
            TxtSocieta.Text = ""
            txtPettorale.Text = ""
            Exit Sub
        End If

        ' Card 0 means no card and is skipped. If several share a card, the last one found wins.
        For Each ATH In Gara.Atleti.Values
            If ATH.CalleRo = 0 Then
                Continue For
            End If

            If ATH.CalleRo = Card Then
                AB = ATH
            End If
        Next

        If AB Is Nothing Then
            txtCategoria.Text = ""
            TxtNome.Text = ""
            TxtSocieta.Text = ""
            txtPettorale.Text = ""
            Exit Sub
        End If

        Atleta = AB
        TxtNome.Text = Atleta.GetNome
        txtPettorale.Text = Atleta.Pettorale.ToString
        TxtSocieta.Text = Atleta.Societa
        txtCategoria.Text = Atleta.Categoria

    End Sub

    Private Sub TxtNome_Leave(sender As Object, e As EventArgs) Handles TxtNome.Leave
        Carica()
    End Sub

    Private Sub TxtNome_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtNome.KeyUp
        If e.KeyCode = Keys.Enter Then
            Carica()
        End If
    End Sub

    Private Sub txtPettorale_Leave(sender As Object, e As EventArgs) Handles txtPettorale.Leave
        CaricaPettorale()
    End Sub

    Private Sub txtPettorale_KeyUp(sender As Object, e As KeyEventArgs) Handles txtPettorale.KeyUp
        If e.KeyCode = Keys.Enter Then
            CaricaPettorale()
        End If
    End Sub

    Private Sub txtCardAttuale_Leave(sender As Object, e As EventArgs) Handles txtCardAttuale.Leave
        CaricaCard()
    End Sub

    Private Sub txtCardAttuale_KeyUp(sender As Object, e As KeyEventArgs) Handles txtCardAttuale.KeyUp
        If e.KeyCode = Keys.Enter Then
            CaricaCard()
        End If
    End Sub

    Private Sub cmdModifica_Click(sender As Object, e As EventArgs) Handles cmdModifica.Click
        If Atleta Is Nothing Then
            MessageBox.Show(LM.T("Atleta selezionato non valido"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' A Tipo outside both cases builds no Modifica but still closes the form.
        Select Case Tipo
            Case Engine.Enums.TypeModifica.CalleRo

                Dim nuovacard As Integer = Evnovo.Utils.Instance.ConvertTo(txtNuovaCard.Text, 0)
                ' A new card of 0 is rejected, since 0 is the no-card value the lookups skip.
                If nuovacard = 0 Then
                    MessageBox.Show(LM.T("Verificare nuovo numero card."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If nuovacard = Atleta.CalleRo Then
                    MessageBox.Show(LM.T("Il nuovo numero di card è uguale a quello vecchio."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' Asks for confirmation for each athlete already holding the new card. No aborts
                ' the whole change; Yes moves on to the next holder.
                For Each a In Gara.Atleti.Values
                    If a.CalleRo = 0 Then Continue For
                    If a.CalleRo = nuovacard Then
                        If MessageBox.Show(LM.T("Card '{0}' già usata per '{1}' continuare con la modifica?", nuovacard, a), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub
                    End If
                Next

                ' OldValue must be taken before the assignment below overwrites CalleRo. For
                ' example, card 1500 changed to 1620 gives OldValue "1500" and NewValue "1620".
                Modifica = New Engine.Dati.DatiModifica
                Modifica.Prog = Progressivo
                Modifica.Id = Atleta.MyId
                Modifica.Tipo = Engine.Enums.TypeModifica.CalleRo
                Modifica.OldValue = Atleta.CalleRo.ToString
                Modifica.NewValue = nuovacard.ToString

                Atleta.CalleRo = nuovacard

            Case Engine.Enums.TypeModifica.Categoria

                Dim nomecategoria As String = cmbNuovaCategoria.Text
                If String.IsNullOrEmpty(nomecategoria) Then
                    MessageBox.Show(LM.T("Selezionare la nuova categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                If nomecategoria = Atleta.Categoria Then
                    MessageBox.Show(LM.T("La nuova categoria è uguale a quella vecchia."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If

                ' As with the card, the old category is captured before the athlete is updated.
                Modifica = New Engine.Dati.DatiModifica
                Modifica.Prog = Progressivo
                Modifica.Id = Atleta.MyId
                Modifica.Tipo = Engine.Enums.TypeModifica.Categoria
                Modifica.OldValue = Atleta.Categoria
                Modifica.NewValue = nomecategoria

                Atleta.Categoria = nomecategoria

        End Select
        Me.Close()
    End Sub

    Private Sub FrmModifica_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me, ToolTip1)
        ' This focus may not take effect before the form is shown, so the first Paint sets it
        ' again.
        txtPettorale.Focus()
    End Sub

    ''' <summary>
    ''' Sets the main form's flag and returns Cancel, which closes this modal dialog without
    ''' creating a Modifica.
    ''' </summary>
    Private Sub cmdStampaLoStesso_Click(sender As Object, e As EventArgs) Handles cmdStampaLoStesso.Click
        My.Forms.FrmMain.StampaLoStesso = True
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FrmModifica_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If First Then
            txtPettorale.Focus()
            First = False
        End If
    End Sub
End Class
