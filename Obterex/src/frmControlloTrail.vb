' Lets an operator enter and check one trail athlete's result: a bib or a name search loads the
' athlete, arrival time and status are typed in, per-control answers and times are filled through
' stacked ucPuntoTrial rows, and the data is saved back to the race. VisualizzaDati fills the
' fields and rebuilds the rows through CaricaControlli; leaving the arrival box runs
' CalcolaTempoFinale; Salva writes status, times and extra penalty into the shared Atleta and
' recomputes the score. Atleta, Controlli and BlnModifica are shared by every handler, and save
' only works while Atleta is set. The search and punching windows are single instances that clear
' their own fields when closed.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Friend Class frmControlloTrail
    Private Const RossoScuro As Integer = &HC0
    Private Const MAX_PUNTI As Integer = 100

    Private Atleta As DatiAtleta = Nothing
    Private FormPunzonature As FrmPunzonatureTrail
    Private FrmCerca As FrmCercaFiltro
    Private IntPercorso As Short
    Private BlnModifica As Boolean

    Private strSeparatore As String
    Private Controlli As New List(Of ucPuntoTrial)


    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdCerca_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCerca.Click
        ' Only one search window is kept: a visible one makes the click do nothing, while a hidden
        ' one is dropped so a fresh window is built below.
        If FrmCerca IsNot Nothing Then
            If FrmCerca.Visible Then
                Exit Sub
            Else
                FrmCerca = Nothing
            End If
        End If

        Dim listaAtleti As New List(Of DatiAtleta)
        listaAtleti.AddRange(Gara.Atleti.Values)
        ' Athletes are copied into a new list so the search window gets them sorted by name
        ' without touching the race's own collection.
        listaAtleti.Sort(New Compare.OrdinaPerNome)

        FrmCerca = New FrmCercaFiltro(listaAtleti, True)
        AddHandler FrmCerca.FormClosed, AddressOf FrmCercaFormClosed
        FrmCerca.Show()
        ' Each athlete picked in the search window is loaded straight into this form through
        ' VisualizzaDati.
        AddHandler FrmCerca.AtletaSelezionato, AddressOf VisualizzaDati
    End Sub

    Private Sub FrmCercaFormClosed(ByVal sender As System.Object, ByVal e As FormClosedEventArgs)
        ' Clearing the reference lets the next click on CmdCerca build a new window.
        FrmCerca = Nothing
    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub

    Private Sub CmdSalva_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSalva.Click
        Salva()
    End Sub

    ''' <summary>
    ''' Returns True only after the athlete has been written back; it returns False with no message
    ''' when no athlete is loaded or no status is selected, and with a message when a Classificato
    ''' athlete has no valid arrival.
    ''' </summary>
    Private Function Salva() As Boolean
        If Atleta Is Nothing Then Return False
        If CmbSituazione.SelectedIndex < 0 Then Return False
        Dim situ As TypeSituazione = GetStato(CmbSituazione.SelectedIndex)

        If Not Utils.Instance.IsValidStringTs(TxtArrivo.Text) And situ = TypeSituazione.CLA Then
            MsgBox(Module1.LM.T("Manca Tempo di Arrivo."), MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, Module1.LM.T("Errore"))
            Return False
        End If

        ' A running athlete still shown as running is classified once an arrival is given, as
        ' Classificato needs one; a status picked by hand is kept.
        If (Atleta.Situazione = TypeSituazione.PAR Or Atleta.Situazione = TypeSituazione.GAR) And (situ = TypeSituazione.PAR Or situ = TypeSituazione.GAR) And Utils.Instance.IsValidStringTs(TxtArrivo.Text) Then
            CmbSituazione.SelectedIndex = GetStatoIndex(TypeSituazione.CLA)
            situ = TypeSituazione.CLA
        End If
        ' Status is written first, then the arrival and total are parsed again from the text
        ' boxes, so whatever CalcolaTempoFinale last put in TxtTotale is what gets stored.
        Atleta.Situazione = situ
        Atleta.TempoArrivo = Utils.Instance.StringToTs(TxtArrivo.Text)
        Atleta.TempoTotale = Utils.Instance.StringToTs(TxtTotale.Text)
        ' A non-numeric extra penalty is stored as 0 because ConvertTo falls back to its default.
        Atleta.PenalitaExtraTrail = Evnovo.Utils.Instance.ConvertTo(txtPenalitaExtra.Text, 0)

        If Gara.TipoGara = TypeGara.Staffetta Then
            ImportCallero.Instance.ImpostaTempiStaffetta(Atleta, Nothing, False)
        End If
        Dim datiCat As DatiCategoria = Gara.GetCategoria(Atleta.Categoria)
        ' Flagging the category as modified marks it for later handling by the code that reads
        ' Modificata.
        If datiCat IsNot Nothing Then datiCat.Modificata = True

        RicalcolaPunteggio(Atleta)

        ' Marks the race file as changed, and BlnModifica is cleared so closing the form will not
        ' ask again.
        frmMain.Instance.ModificaFile()
        BlnModifica = False
        Return True
    End Function

    Private Sub CmdSuccessivo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSuccessivo.Click
        ' The fields are only cleared when the save went through, so a refused save keeps the
        ' entry on screen for correction.
        If Salva() Then
            CancellaCampi()
            TxtPettorale.Focus()
        End If
    End Sub

    Private Sub frmControlloTrail_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Child windows opened from here are closed together with this form.
        If FormPunzonature IsNot Nothing Then
            FormPunzonature.Close()
        End If
        If FrmCerca IsNot Nothing Then
            FrmCerca.Close()
        End If
    End Sub

    Private Sub frmControlloTrail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        ' The order of these items is the index mapping used by GetStato and GetStatoIndex; adding
        ' or moving an item means changing both functions in step.
        CmbSituazione.Items.Add(LM.T("CL - Classificato"))
        CmbSituazione.Items.Add(LM.T("DI - Disperso"))
        CmbSituazione.Items.Add(LM.T("FT - Fuori Tempo Massimo"))
        CmbSituazione.Items.Add(LM.T("NP - Non Partito"))
        CmbSituazione.Items.Add(LM.T("IP - Partenza"))
        CmbSituazione.Items.Add(LM.T("PE - Punzonatura Errata"))
        CmbSituazione.Items.Add(LM.T("PM - Punzonatura Mancante"))
        CmbSituazione.Items.Add(LM.T("RI - Ritirato"))
        CmbSituazione.Items.Add(LM.T("SQ - Squalificato"))
        CmbSituazione.Items.Add(LM.T("GA - In Gara"))

        strSeparatore = SeparatoreTempo()

        ' The variant label only appears in relay mode; otherwise it and its header are hidden.
        If Gara.TrailMode = TrailMode.Relay Then
            lblVariante.Text = ""
        Else
            lblVariante.Visible = False
            lblVarianteHeader.Visible = False
        End If
        ' The punching button is hidden for this TrailMode value and otherwise shown only when
        ' Sistema is 1 or higher.
        If Gara.TrailMode = CType(-1, TrailMode) Then
            cmdPunzonature.Visible = False
        Else
            cmdPunzonature.Visible = Gara.Sistema >= 1
        End If

        cmdRisposteGiuste.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Compilare con risposte giuste"), Sub() ToolsRisposteEsatte()))
        cmdRisposteGiuste.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Reset risposte"), Sub() ToolsRisposteReset()))
        cmdRisposteGiuste.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Opzioni"), Sub() ToolsOpzioni()))
    End Sub

    ''' <summary>
    ''' Loads an athlete into every field, rebuilds the control rows and recomputes the score,
    ''' making at the athlete that Salva will later write to.
    ''' </summary>
    Private Sub VisualizzaDati(at As DatiAtleta)
        Atleta = at
        TxtNome.Text = at.GetNome
        TxtCodiceSocieta.Text = at.CodiceSocieta.ToString
        TxtSocieta.Text = at.Societa
        TxtPartenza.Text = Utils.Instance.TsToString(at.TempoPartenza)
        TxtCategoria.Text = at.Categoria
        ' A zero arrival is treated as no arrival yet, so both time boxes are left blank instead
        ' of showing a zero time.
        If at.TempoArrivo.TotalSeconds <> 0 Then
            TxtArrivo.Text = Utils.Instance.TsToString(at.TempoArrivo, MyEngine.Instance.Opzioni.StampaDecimi Or Gara.ImportaDecimi)
            TxtTotale.Text = Utils.Instance.TsToString(at.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi Or Gara.ImportaDecimi)
        Else
            TxtArrivo.Text = ""
            TxtTotale.Text = ""
        End If
        ' Called directly so the time limit label is refreshed for the new start time without
        ' waiting for a focus change.
        TxtPartenza_Leave(Nothing, Nothing)

        ' A status missing from the mapping gives -1, leaving the combo with nothing selected, so
        ' Salva will refuse until one is chosen.
        CmbSituazione.SelectedIndex = GetStatoIndex(at.Situazione)
        CaricaControlli(at)

        at.CalcolaPuntiTrail(Gara)
        lblPunti.Text = at.PunteggioTrail
        lblPenalita.Text = at.PenalitaTrail
        lblTempoTrail.Text = at.TempoTrail()
        txtPenalitaExtra.Text = at.PenalitaExtraTrail
        lblVariante.Text = at.VarianteTrail
        ' An athlete with no variant is flagged by a red "???" in place of the empty text.
        If String.IsNullOrEmpty(at.VarianteTrail) Then
            lblVariante.ForeColor = Color.Red
            lblVariante.Text = "???"
        Else
            lblVariante.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the rows from scratch; the list and panel are emptied first so rows of the previous
    ''' athlete never remain, and an open punching window is refreshed even when at is Nothing.
    ''' </summary>
    Private Sub CaricaControlli(at As DatiAtleta)
        Controlli.Clear()
        pnlPunti.Controls.Clear()

        If FormPunzonature IsNot Nothing Then
            FormPunzonature.UpdateLista(at)
        End If

        If at Is Nothing Then Exit Sub
        Dim percorso As DatiPercorso = Gara.GetPercorso(at)
        If percorso Is Nothing Then Exit Sub

        ' Aligning runs before the loop because PuntiTrail is read by the same index t as the
        ' course points, so both lists must line up point for point.
        at.AllineaPuntiTrail(Gara)

        Dim puntiPercorso As List(Of DatiPuntoPercorsoTrail) = percorso.GetPuntiTrail(Gara, at)

        Dim y As Integer = 0
        Dim warningPreo As Boolean = False
        For t As Integer = 0 To puntiPercorso.Count - 1
            Dim punto As DatiPuntoTrail = at.PuntiTrail(t)
            CreaControllo(punto, puntiPercorso(t), y)
            ' The warning button shows as soon as any single point is flagged Doppia or
            ' FuoriTempo.
            If punto.Doppia OrElse punto.FuoriTempo Then
                warningPreo = True
            End If
        Next

        cmdWarningPreo.Visible = warningPreo
    End Sub

    ''' <summary>
    ''' Reads the extra penalty into the current Atleta, then recomputes and shows points, penalty
    ''' and trail time for at; both callers pass the current Atleta.
    ''' </summary>
    Private Sub RicalcolaPunteggio(at As DatiAtleta)
        Atleta.PenalitaExtraTrail = Evnovo.Utils.Instance.ConvertTo(txtPenalitaExtra.Text, 0)

        at.CalcolaPuntiTrail(Gara)
        lblPunti.Text = at.PunteggioTrail
        lblPenalita.Text = at.PenalitaTrail
        lblTempoTrail.Text = at.TempoTrail()
    End Sub

    ''' <summary>
    ''' Stacks rows top to bottom: y is passed by reference and grows by each row's height, so rows
    ''' 30 pixels tall land at 0, 30 and 60.
    ''' </summary>
    Private Sub CreaControllo(punto As DatiPuntoTrail, puntoPercorso As DatiPuntoPercorsoTrail, ByRef y As Integer)
        Dim uc As New ucPuntoTrial(punto, puntoPercorso)

        pnlPunti.Controls.Add(uc)
        uc.Top = y
        y += uc.Height
        Controlli.Add(uc)
    End Sub


    Private Sub CancellaCampi()
        ' With Atleta cleared, Salva refuses until a new athlete is loaded.
        Atleta = Nothing
        TxtNome.Text = ""
        TxtCodiceSocieta.Text = ""
        TxtSocieta.Text = ""
        TxtPartenza.Text = ""
        ' Clearing the arrival fires TextChanged and sets BlnModifica, but the empty bib box keeps
        ' the closing prompt from showing.
        TxtArrivo.Text = ""
        TxtTotale.Text = ""
        TxtPettorale.Text = ""
        CmbSituazione.Text = ""
        pnlPunti.Controls.Clear()
        Controlli.Clear()
        TxtPettorale.Focus()
    End Sub

    Private Sub TxtArrivo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtArrivo.TextChanged
        BlnModifica = True
    End Sub

    Private Sub TxtArrivo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtArrivo.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter moves focus to the Next button; leaving the arrival box on the way runs
        ' CalcolaTempoFinale.
        If KeyAscii = 13 Then CmdSuccessivo.Focus()
    End Sub

    ''' <summary>
    ''' Normalises the typed arrival, derives the total time and the status from it, and recomputes
    ''' the score; any error raised on the way jumps to ErrorHandler, which warns and empties the
    ''' arrival.
    ''' </summary>
    Private Sub CalcolaTempoFinale()
        '_____________TRAIL_______________
        Dim TempoSfasamento As TimeSpan = Gara.GetTempoSfasamento
        Dim TempoAbbuoni As TimeSpan
        Dim TempoPenalita As TimeSpan
        Dim TempoAttraversamenti As TimeSpan
        Dim TempoPartenza As TimeSpan
        Dim TempoArrivo As TimeSpan
        Dim TempoTotale As TimeSpan


        On Error GoTo ErrorHandler

        ' Entries already holding a colon or a dot are taken as written and go straight to
        ' parsing.
        If Not TxtArrivo.Text Like "*:*" And Not TxtArrivo.Text Like "*.*" Then
            ' An entry with no separator is split by position as H MM SS, so five digits such as
            ' 12345 become 1, 23 and 45 joined by strSeparatore; six digits give HH MM SS, fewer are refused.
            Dim Lung As Int32 = TxtArrivo.Text.Length
            If Lung > 0 AndAlso Lung < 5 Then Err.Raise(5)
            ' Longer entries put all extra leading digits into the hours part, so 1234567 becomes
            ' 123, 45 and 67.
            TxtArrivo.Text = Microsoft.VisualBasic.Left(TxtArrivo.Text, Math.Max(Lung - 4, 1)) & strSeparatore & Mid(TxtArrivo.Text, Math.Max(Lung - 3, 2), 2) & strSeparatore & Microsoft.VisualBasic.Right(TxtArrivo.Text, 2)
        End If
        TempoPartenza = Utils.Instance.StringToTs(TxtPartenza.Text)
        TempoArrivo = Utils.Instance.StringToTs(TxtArrivo.Text)

        ' Without a loaded athlete the bonus, penalty and crossing times stay at zero.
        If Atleta IsNot Nothing Then
            TempoAbbuoni = Atleta.TempoAbbuono
            TempoPenalita = Atleta.TempoPenalita
            TempoAttraversamenti = Atleta.TempoAttraversamenti
        End If

        ' For example arrival 10:30:00, start 10:00:00, no offset, one minute of bonus and two of
        ' penalty give 30 - 1 + 2 = 00:31:00.
        TempoTotale = (TempoArrivo - TempoPartenza) + TempoSfasamento - TempoAbbuoni + TempoPenalita - TempoAttraversamenti
        TxtTotale.Text = Utils.Instance.TsToString(TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi Or Gara.ImportaDecimi)

        Dim situ As TypeSituazione = GetStato(CmbSituazione.SelectedIndex)
        ' A valid arrival turns a running or in-race status into Classificato, as Salva also does;
        ' other chosen statuses are left alone.
        If situ = TypeSituazione.PAR Or situ = TypeSituazione.GAR Then
            CmbSituazione.SelectedIndex = GetStatoIndex(TypeSituazione.CLA)
        End If

        RicalcolaPunteggio(Atleta)
        Exit Sub

ErrorHandler:
        MsgBox(LM.T("Inserimento Tempo Non Corretto."), MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Obterex")
        TxtArrivo.Text = ""
    End Sub

    Private Sub TxtArrivo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtArrivo.Leave
        ' An empty arrival is left as is, so clearing the box never triggers the time check.
        If TxtArrivo.Text = "" Then Exit Sub
        CalcolaTempoFinale()
    End Sub

    Private Sub TxtPettorale_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles TxtPettorale.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter jumps to the arrival box, and leaving the bib box on the way loads the athlete.
        If KeyAscii = 13 Then TxtArrivo.Focus()
        eventArgs.KeyChar = Chr(KeyAscii)
        If (KeyAscii = 0) Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub TxtPettorale_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles TxtPettorale.Leave
        If String.IsNullOrEmpty(TxtPettorale.Text) Then Exit Sub
        ' Non-numeric bibs are ignored, and if no athlete has the bib the form keeps showing
        ' whatever was loaded before.
        If Not Evnovo.Utils.Instance.IsValidNumber(TxtPettorale.Text) Then Exit Sub

        Dim pett As Integer = Evnovo.Utils.Instance.ConvertTo(TxtPettorale.Text, -1)
        For Each u As DatiAtleta In Gara.Atleti.Values
            If u.Pettorale = pett Then
                ' The first athlete found with the bib is loaded.
                VisualizzaDati(u)
                ' Reset after loading because filling TxtArrivo in VisualizzaDati has just set the
                ' flag through TextChanged.
                BlnModifica = False
                Exit For
            End If
        Next
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) _
            Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1178")
    End Sub

    ''' <summary>
    ''' Maps a status to its combo position as filled in the Load handler; statuses not listed give
    ''' -1.
    ''' </summary>
    Private Function GetStatoIndex(situazione As TypeSituazione) As Integer
        Select Case situazione
            Case TypeSituazione.CLA : Return 0
            Case TypeSituazione.DIS : Return 1
            Case TypeSituazione.FTM : Return 2
            Case TypeSituazione.NPA : Return 3
            Case TypeSituazione.PAR : Return 4
            Case TypeSituazione.ERR : Return 5
            Case TypeSituazione.MAN : Return 6
            Case TypeSituazione.RIT : Return 7
            Case TypeSituazione.SQU : Return 8
            Case TypeSituazione.GAR : Return 9
            Case Else : Return -1
        End Select
    End Function

    ''' <summary>
    ''' Inverse of GetStatoIndex; any index outside 0 to 9, including -1 from an empty combo, gives
    ''' Disperso.
    ''' </summary>
    Private Function GetStato(index As Integer) As TypeSituazione
        Select Case index
            Case 0 : Return TypeSituazione.CLA
            Case 1 : Return TypeSituazione.DIS
            Case 2 : Return TypeSituazione.FTM
            Case 3 : Return TypeSituazione.NPA
            Case 4 : Return TypeSituazione.PAR
            Case 5 : Return TypeSituazione.ERR
            Case 6 : Return TypeSituazione.MAN
            Case 7 : Return TypeSituazione.RIT
            Case 8 : Return TypeSituazione.SQU
            Case 9 : Return TypeSituazione.GAR
            Case Else : Return TypeSituazione.DIS
        End Select
    End Function

    Private Sub txtRisposta_KeyDown(sender As Object, e As KeyEventArgs) Handles txtRisposta.KeyDown
        If e.KeyCode = Keys.Enter Then
            ParseRisposta()
        End If
    End Sub

    ''' <summary>
    ''' Puts one typed value into the first free slot, checked row by row in order: a row's empty
    ''' answer first, then, for timed rows only, its empty time, so row 1's missing time is filled
    ''' before row 2's missing answer. On success the box is emptied for the next value and True is
    ''' returned; when no slot is free the text stays and False is returned.
    ''' </summary>
    Private Function ParseRisposta() As Boolean
        Dim Risposta As String = txtRisposta.Text
        If String.IsNullOrEmpty(Risposta) Then Return False

        For Each ctrl As ucPuntoTrial In Controlli
            'do la priorità alle risposte vuote
            If String.IsNullOrEmpty(ctrl.GetRisposta()) Then
                ctrl.SetRisposta(Risposta)
                txtRisposta.Text = ""
                Return True
            End If

            ' Rows without a timed point only ever take an answer.
            If Not ctrl.PuntoPercorso.ATempo Then Continue For

            'se il tempo è vuoto lo compilo
            If Not (ctrl.Punto.Tempo > 0) Then
                ctrl.SetTime(Risposta)
                txtRisposta.Text = ""
                Return True
            End If

        Next

        Return False
    End Function


    Private Sub cmdInserisci_Click(sender As Object, e As EventArgs) Handles cmdInserisci.Click
        ParseRisposta()
    End Sub

    Private Sub frmControlloTrail_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The prompt needs both a pending change and a bib, and closing goes on whatever Salva
        ' returns.
        If BlnModifica And TxtPettorale.Text <> "" Then
            Dim Risposta As Short = MsgBox(LM.T("Salvare le modifiche?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Obterex")
            If Risposta = MsgBoxResult.Yes Then Me.Salva()
        End If
    End Sub


    Private Sub cmdPunzonature_Click(sender As Object, e As EventArgs) Handles cmdPunzonature.Click
        If Atleta Is Nothing Then Exit Sub
        ' A punching window already open is only brought back with Show; a new one is built for
        ' the current athlete and placed 10 pixels to the right of this form, top edges aligned.
        If FormPunzonature IsNot Nothing Then
            FormPunzonature.Show()
        Else
            FormPunzonature = New FrmPunzonatureTrail(Atleta)
            AddHandler FormPunzonature.FormClosed, AddressOf FrmPunzonatureFormClosed
            FormPunzonature.Show()
            FormPunzonature.Left = Left + Width + 10
            FormPunzonature.Top = Top
        End If
    End Sub
    Private Sub FrmPunzonatureFormClosed(ByVal sender As System.Object, ByVal e As FormClosedEventArgs)
        ' Clearing the reference lets the next click build a window for whichever athlete is then
        ' loaded.
        FormPunzonature = Nothing
    End Sub

    ''' <summary>
    ''' The limit is the start time in TxtPartenza plus the race's maximum trail time for the
    ''' current athlete.
    ''' </summary>
    Private Function GetLimitTime() As TimeSpan
        Dim TempoPartenza As TimeSpan = Utils.Instance.StringToTs(TxtPartenza.Text)
        Dim Max As TimeSpan = Gara.GetTempoMassimoTrail(Atleta)
        Return TempoPartenza + Max
    End Function
    Private Sub TxtPartenza_Leave(sender As Object, e As EventArgs) Handles TxtPartenza.Leave
        Try
            Dim Limit As TimeSpan = GetLimitTime()
            lblLimite.Text = Utils.Instance.TsToString(Limit, False)
        Catch ex As Exception
            lblLimite.Text = "-:--:--"
        End Try
    End Sub

    Private Sub lblLimite_Click(sender As Object, e As EventArgs) Handles lblLimite.Click
        If Atleta Is Nothing Then Exit Sub
        ' Offered only outside relay mode and only after the operator confirms.
        If Gara.TrailMode = TrailMode.Relay Then Exit Sub
        If MessageBox.Show(LM.T("Utilizzate tempo limite come tempo di arrivo?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            Dim Limit As TimeSpan = GetLimitTime()
            TxtArrivo.Text = Utils.Instance.TsToString(Limit, False)
            ' Running the full calculation also sets the total and, for a running or in-race
            ' athlete, turns the status into Classificato.
            CalcolaTempoFinale()
        End If
    End Sub

    Private Sub ToolsRisposteEsatte()
        If Atleta Is Nothing Then Exit Sub
        If MessageBox.Show(LM.T("Compilare con le risposte giuste?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        ' Each row fills its correct answer on its own, with the race's two TrailNonCompilare
        ' settings passed along to every row.
        For Each ctrl As ucPuntoTrial In Controlli
            ctrl.SetRispostaCorretta(Gara.TrailNonCompilare, Gara.TrailNonCompilareRisposteTempo)
        Next
    End Sub

    Private Sub ToolsRisposteReset()
        If Atleta Is Nothing Then Exit Sub
        If MessageBox.Show(LM.T("Resettare tutte le risposte?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub

        For Each ctrl As ucPuntoTrial In Controlli
            ' Each row clears its own entry after a single confirmation for all of them.
            ctrl.Reset()
        Next
    End Sub

    Public Sub ToolsOpzioni()
        ' Opened modally, so this form waits until the dialog is closed.
        Dim frm As New frmTrailRisposte()
        frm.ShowDialog()
    End Sub

    Private Sub cmdWarningPreo_Click(sender As Object, e As EventArgs) Handles cmdWarningPreo.Click
        If Atleta Is Nothing Then Exit Sub
        ' Opened modally for the current athlete, from the button that CaricaControlli shows when
        ' some point is flagged.
        Dim form As New FrmPunzonatureToePunch(Atleta)
        form.ShowDialog()
    End Sub
End Class
