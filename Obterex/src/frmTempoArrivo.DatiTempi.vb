' Runs the arrival-time entry form. The operator types a bib number or picks an athlete in the
' search window, and VisualizzaDati fills the fields. When the arrival box is left,
' CalcolaTempoFinale computes the total, and the change to the total box triggers CalcolaPunti.
' For normal-type races, CaricaCategoria loads the athlete's course into Percorso and the
' ChkLanterna row, and the points logic and check-all buttons rely on both. Atleta, Percorso and
' BlnModifica are shared form state: edits raise BlnModifica and a bib lookup clears it.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Compare
Imports Evnovo
Imports System.Drawing
Partial Friend Class frmTempoArrivo
    Inherits System.Windows.Forms.Form

#Region "Codice generato da Progettazione Windows Form "
#End Region

    ''' <summary>
    ''' OLE colour value that CaricaCategoria passes to ColorTranslator.FromOle for the captions of
    ''' required lanterns.
    ''' </summary>
    Private Const RossoScuro As Int32 = &HC0S

    ''' <summary>
    ''' Sets the form to a blank state before any athlete is loaded, and reads the time separator
    ''' that CalcolaTempoFinale needs for digit-only input.
    ''' </summary>
    Private Sub frmTempoArrivo_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        CaricaCheckLanterne()
        For Each cb As LanternaCheckbox In Me.ChkLanterna
        Next
        ' The order of these ten items is the index space used by GetStatoIndex and GetStato, so
        ' adding or reordering an item means changing both functions.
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
        ' ChkMAN is shown only for normal-type races; for the other race type the form is
        ' shortened instead.
        If Gara.TipoGara = TypeGara.Normale Then
            ChkMAN.Visible = True
        Else
            Me.Height = 243
            ChkMAN.Visible = False
        End If
        LblTempo.Text = Engine.Utils.Instance.TsToString(Gara.TempoMassimo)
        ' All MAX_PUNTI lantern boxes start disabled and blank; CaricaCategoria enables only as
        ' many as the athlete's course has.
        For index As Int16 = 0 To MAX_PUNTI - 1
            ChkLanterna(index).Checked = False
            ChkLanterna(index).Enabled = False
            ChkLanterna(index).Caption = "/"
            ChkLanterna(index).Punti = ""
        Next
        ChkFTM.Checked = True
        ChkMAN.Checked = True
        ' The start-offset labels appear only for a nonzero offset, with a leading minus when the
        ' offset is not positive.
        If Gara.TempoSfasamentoPartenza.TotalSeconds = 0 Then
            LblSfasamento.Visible = False
            LblSfasamento2.Visible = False
        Else
            LblSfasamento.Visible = True
            LblSfasamento2.Visible = True
            If Gara.SfasamentoPositivo Then
                LblSfasamento2.Text = Engine.Utils.Instance.TsToString(Gara.TempoSfasamentoPartenza)
            Else
                LblSfasamento2.Text = "- " & Engine.Utils.Instance.TsToString(Gara.TempoSfasamentoPartenza)
            End If
        End If
        strSeparatore = SeparatoreTempo()
    End Sub
    
    ''' <summary>
    ''' Loads one athlete into the form and makes it the current Atleta. It is also the
    ''' AtletaSelezionato handler of the search window. Writing TxtArrivo fires its TextChanged
    ''' handler, which sets BlnModifica, so the bib lookup clears the flag after calling this.
    ''' </summary>
    Private Sub VisualizzaDati(ByVal at As DatiAtleta)
        Atleta = at
        TxtNome.Text = at.GetNome()
        TxtCodiceSocieta.Text = at.CodiceSocieta.ToString()
        TxtSocieta.Text = at.Societa
        TxtPartenza.Text = Engine.Utils.Instance.TsToString(at.TempoPartenza)
        TxtCategoria.Text = at.Categoria
        ' A TotalSeconds of zero converts to False, so an athlete with no recorded arrival shows
        ' empty arrival and total boxes.
        If at.TempoArrivo.TotalSeconds Then
            TxtArrivo.Text = Engine.Utils.Instance.TsToString(at.TempoArrivo, MyEngine.Instance.Opzioni.StampaDecimi OrElse Gara.ImportaDecimi)
            TxtTotale.Text = Engine.Utils.Instance.TsToString(at.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi OrElse Gara.ImportaDecimi)
        Else
            TxtArrivo.Text = ""
            TxtTotale.Text = ""
        End If
        CmbSituazione.SelectedIndex = GetStatoIndex(at.Situazione)
        lblPenalita.Text = Engine.Utils.Instance.TsToString(at.TempoPenalita)
        lblAbbuono.Text = Engine.Utils.Instance.TsToString(at.TempoAbbuono)
        lblAttraversamenti.Text = Engine.Utils.Instance.TsToString(at.TempoAttraversamenti)
        ' The penalty labels are made visible here only when some amount is above zero; nothing in
        ' this method hides them.
        If at.TempoPenalita.TotalSeconds > 0 Or at.TempoAbbuono.TotalSeconds > 0 Or at.TempoAttraversamenti.TotalSeconds > 0 Then
            ShowHidePenalita(True)
        End If

        ' Only normal-type races use lanterns and points. Percorso is cleared first so that a
        ' failed category or course lookup leaves it Nothing and the method returns before
        ' touching the lanterns.
        If Gara.TipoGara = TypeGara.Normale Then
            LblTempoLimite.Visible = False
            LblTempoLimite2.Visible = False
            LblMinutiTempoLimite.Visible = False
            TxtMinutiTempoLimite.Visible = False
            LblPenalitaTempo.Visible = False
            TxtPenalitaTempo.Visible = False
            LblPunti.Text = "0"
            TxtAltrePenalita.Text = "0"
            TxtMinutiTempoLimite.Text = "0"
            TxtPenalitaTempo.Text = "0"
            Percorso = Nothing
            CaricaCategoria(at.Categoria)
            If Percorso Is Nothing Then Return
            For i As Int32 = 0 To Percorso.NumeroPunti - 1
                ChkLanterna(i).Checked = at.PuntoPunzonato(i)
            Next
            TxtAltrePenalita.Text = at.AltrePenalita.ToString()
            ' The stored total is shown first, but CalcolaPunti then recomputes it from the
            ' checked lanterns and the penalty boxes.
            LblPunti.Text = at.PuntiTotali.ToString()
            CalcolaPunti()
        End If
    End Sub
    ''' <summary>
    ''' Resets everything and moves focus back to the bib box, ready for the next athlete.
    ''' </summary>
    Private Sub CancellaCampi()
        Me.Atleta = Nothing
        Me.Percorso = Nothing
        TxtNome.Text = ""
        TxtCodiceSocieta.Text = ""
        TxtSocieta.Text = ""
        TxtPartenza.Text = ""
        TxtArrivo.Text = ""
        TxtTotale.Text = ""
        TxtPettorale.Text = ""
        CmbSituazione.Text = ""
        For i As Int32 = 0 To MAX_PUNTI - 1
            ChkLanterna(i).Enabled = False
            ChkLanterna(i).Caption = "/"
            ChkLanterna(i).Checked = False
            ChkLanterna(i).Punti = "0"
        Next
        cmdOkTutti1.Enabled = False
        cmdOkTutti2.Enabled = False
        LblTempoLimite.Visible = False
        LblTempoLimite2.Visible = False
        LblMinutiTempoLimite.Visible = False
        TxtMinutiTempoLimite.Visible = False
        LblPenalitaTempo.Visible = False
        TxtPenalitaTempo.Visible = False
        LblPunti.Text = "0"
        TxtAltrePenalita.Text = "0"
        TxtPettorale.Focus()
    End Sub
    ''' <summary>
    ''' Sets Percorso only when both the category and its course are found; otherwise it shows a
    ''' message and leaves Percorso as it was.
    ''' </summary>
    Private Sub CaricaCategoria(ByVal strCategoria As String)
        Dim i As Int16
        Dim Str As String = ""
        Dim Cat As DatiCategoria = Gara.GetCategoria(strCategoria)
        If Cat Is Nothing Then
            MessageBox.Show(LM.T("Categoria '{0}' non trovata.", strCategoria), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            Dim Pe As DatiPercorso = Gara.GetPercorso(Cat)
            If Pe Is Nothing Then
                MessageBox.Show(LM.T("Percorso '{0}' non trovato, categoria '{1}'.", Cat.Percorso, Cat.Nome), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Else
                Percorso = Pe
                ' The time-limit fields are shown only for courses that use a time limit, and
                ' CalcolaPunti fills them.
                If Pe.UtilizzoTempoLimite Then
                    LblTempoLimite.Visible = True
                    LblTempoLimite2.Visible = True
                    LblMinutiTempoLimite.Visible = True
                    TxtMinutiTempoLimite.Visible = True
                    LblPenalitaTempo.Visible = True
                    TxtPenalitaTempo.Visible = True
                    LblTempoLimite.Text = Engine.Utils.Instance.TsToString(Pe.TempoLimite)
                Else
                    LblTempoLimite.Visible = False
                    LblTempoLimite2.Visible = False
                    LblMinutiTempoLimite.Visible = False
                    TxtMinutiTempoLimite.Visible = False
                    LblPenalitaTempo.Visible = False
                    TxtPenalitaTempo.Visible = False
                End If
                ' Each of the course's first NumeroPunti boxes is captioned from SequenzaPunti and
                ' carries its score. Required lanterns get the RossoScuro colour and the rest
                ' black.
                For i = 0 To Pe.NumeroPunti - 1
                    ChkLanterna(i).Enabled = True
                    ChkLanterna(i).Caption = CStr(Pe.SequenzaPunti(i))
                    If Pe.LanterneObbligatorie(i) Then ChkLanterna(i).TextColor = ColorTranslator.FromOle(RossoScuro) Else ChkLanterna(i).TextColor = Color.Black
                    ChkLanterna(i).Punti = CStr(Pe.PuntiScore(i))
                Next
                cmdOkTutti1.Enabled = True
                cmdOkTutti2.Enabled = True
                ' Boxes beyond the course length are disabled and cleared, so a previous, longer
                ' course leaves no checked lanterns behind.
                For i = Pe.NumeroPunti To MAX_PUNTI - 1
                    ChkLanterna(i).Enabled = False
                    ChkLanterna(i).Checked = False
                    ChkLanterna(i).Caption = "/"
                    ChkLanterna(i).TextColor = Color.Black
                    ChkLanterna(i).Punti = ""
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Score is the sum of the Punti of every checked lantern, minus the time-limit penalty, minus
    ''' the other penalties. Example: total 1:05:30 against a 1:00:00 limit is 5.5 minutes over,
    ''' which is rounded up to 6. With a Penalita of 10 that gives 60, so lanterns worth 100 leave
    ''' 40 before other penalties.
    ''' </summary>
    Private Sub CalcolaPunti()
        Dim indice As Int32
        Dim x As Int16
        Dim TempoLimite As TimeSpan
        Dim TempoFinale As TimeSpan
        If Me.Gara.TipoGara <> TypeGara.Normale Then Exit Sub
        If Percorso Is Nothing Then Exit Sub
        If Percorso.UtilizzoTempoLimite Then
            ' The time-limit penalty is recomputed only when an arrival is typed, yet it reads the
            ' total box. With no arrival, the previous penalty text stays.
            If TxtArrivo.Text <> "" Then
                TempoFinale = Engine.Utils.Instance.StringToTs(TxtTotale.Text)
                TempoLimite = TempoFinale - Percorso.TempoLimite
                If TempoLimite.TotalMinutes > 0 Then
                    TxtMinutiTempoLimite.Text = Math.Ceiling(TempoLimite.TotalMinutes)
                    TxtPenalitaTempo.Text = String.Format("{0}", Percorso.Penalita * Math.Ceiling(TempoLimite.TotalMinutes))
                Else
                    TxtMinutiTempoLimite.Text = "0"
                    TxtPenalitaTempo.Text = "0"
                End If
            End If
        End If
        x = 0
        For indice = 0 To Percorso.NumeroPunti - 1
            If ChkLanterna(indice).Checked Then
                x += Evnovo.Utils.Instance.ConvertTo(ChkLanterna(indice).Punti, 0)
            End If
        Next

        ' The time penalty counts only while its box is visible, which means the course uses a
        ' time limit, and only if the text is numeric. Int drops any fraction.
        If TxtPenalitaTempo.Visible Then
            If TestNumero(TxtPenalitaTempo.Text) Then
                x -= Int(CDbl(TxtPenalitaTempo.Text))
            End If
        End If
        x -= Int(CDbl(TxtAltrePenalita.Text))
        LblPunti.Text = Str(x)
    End Sub

    ''' <summary>
    ''' Returns True only when every required lantern of the current course is checked. It returns
    ''' False when no course is loaded.
    ''' </summary>
    Private Function ControllaPunti() As Boolean
        Dim indice As Int16
        If Percorso Is Nothing Then Return False
        For indice = 0 To Percorso.NumeroPunti - 1
            If Percorso.LanterneObbligatorie(indice) Then
                If Not ChkLanterna(indice).Checked Then
                    Return False
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Any change to the other penalties rescores at once and marks the record as modified.
    ''' </summary>
    Private Sub TxtAltrePenalita_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles TxtAltrePenalita.ValueChanged
        CalcolaPunti()
        BlnModifica = True
    End Sub

    Private Sub TxtArrivo_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles TxtArrivo.TextChanged
        BlnModifica = True
    End Sub
    
    ''' <summary>
    ''' Enter moves on to the next-athlete button, which completes the bib, arrival, next keyboard
    ''' sequence.
    ''' </summary>
    Private Sub TxtArrivo_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles TxtArrivo.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then CmdSuccessivo.Focus()
    End Sub


    ''' <summary>
    ''' Computes the total time from the start, arrival and adjustment boxes. Any runtime error,
    ''' including the Err.Raise for short digit input, jumps to L0, which warns and clears the
    ''' arrival.
    ''' </summary>
    Private Sub CalcolaTempoFinale()
        Dim TempoTempo As System.TimeSpan
        Dim TempoArrivo As System.TimeSpan
        Dim TempoSfasamento As TimeSpan = Gara.GetTempoSfasamento()
        Dim TempoAbbuono As TimeSpan
        Dim TempoPenalita As TimeSpan
        Dim TempoAttraversamenti As TimeSpan
        Dim TempoTotale As TimeSpan
        On Error GoTo L0

        ' Input typed without separators is read as H MM SS digits. For example, "10532" becomes
        ' 1, 05 and 32 joined by strSeparatore. Five or six digits are accepted; fewer are refused.
        If Not TxtArrivo.Text.Contains(":") And Not TxtArrivo.Text.Contains(".") Then
            Dim Lung As Int32 = TxtArrivo.Text.Length
            If Lung > 0 AndAlso Lung < 5 Then Err.Raise(5)
            TxtArrivo.Text = Microsoft.VisualBasic.Left(TxtArrivo.Text, Math.Max(Lung - 4, 1)) & strSeparatore & Mid(TxtArrivo.Text, Math.Max(Lung - 3, 2), 2) & strSeparatore & Microsoft.VisualBasic.Right(TxtArrivo.Text, 2)
        End If

        TempoTempo = Engine.Utils.Instance.StringToTs(TxtPartenza.Text)
        TempoArrivo = Engine.Utils.Instance.StringToTs(TxtArrivo.Text)
        TempoAbbuono = Engine.Utils.Instance.StringToTs(lblAbbuono.Text)
        TempoPenalita = Engine.Utils.Instance.StringToTs(lblPenalita.Text)
        TempoAttraversamenti = Engine.Utils.Instance.StringToTs(lblAttraversamenti.Text)

        ' The start offset and the penalty are added, while the bonus and the crossing time are
        ' subtracted. Example: arrival 10:32:00, start 10:00:00, zero offset, two-minute penalty
        ' and no other adjustments give 00:34:00.
        TempoTotale = TempoArrivo - TempoTempo + TempoSfasamento - TempoAbbuono + TempoPenalita - TempoAttraversamenti
        ' Writing the total fires TxtTotale_TextChanged, so the points are rescored right after.
        TxtTotale.Text = Engine.Utils.Instance.TsToString(TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi OrElse Gara.ImportaDecimi)
        Dim S As TypeSituazione = GetStato(CmbSituazione.SelectedIndex)

        ' An athlete marked as missing or not started is switched to classified once an arrival
        ' time is entered.
        If S = TypeSituazione.DIS Or S = TypeSituazione.NPA Then
            CmbSituazione.SelectedIndex = GetStatoIndex(TypeSituazione.CLA)
        End If
        Exit Sub
L0:
        MsgBox(LM.T("Inserimento Tempo Non Corretto."), MsgBoxStyle.Exclamation, "Obterex")
        TxtArrivo.Text = ""
    End Sub
    
    ''' <summary>
    ''' The total is computed only when there is arrival text, so clearing the box leaves the
    ''' previous total in place.
    ''' </summary>
    Private Sub TxtArrivo_Leave(eventSender As Object, eventArgs As EventArgs) Handles TxtArrivo.Leave
        If TxtArrivo.Text <> "" Then
            Me.CalcolaTempoFinale()
        End If
    End Sub
    ''' <summary>
    ''' Enter jumps to the arrival box; a zero key character is swallowed.
    ''' </summary>
    Private Sub TxtPettorale_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles TxtPettorale.KeyPress
        Dim KeyAscii As Int32 = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            TxtArrivo.Focus()
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub
   
    ''' <summary>
    ''' Nothing happens on empty or non-numeric input. Otherwise the athletes are searched in order
    ''' and the first with a matching bib is shown. With no match the form keeps its current data.
    ''' </summary>
    Private Sub TxtPettorale_Leave(eventSender As Object, eventArgs As EventArgs) Handles TxtPettorale.Leave
        If String.IsNullOrEmpty(TxtPettorale.Text) Then Exit Sub
        If Not Evnovo.Utils.Instance.IsValidNumber(TxtPettorale.Text) Then Exit Sub
        Dim Pet As Int32 = Evnovo.Utils.Instance.ConvertTo(Of Integer)(TxtPettorale.Text, -1)
        For Each At As DatiAtleta In Gara.Atleti.Values
            If At.Pettorale = Pet Then
                VisualizzaDati(At)
                ' Cleared after VisualizzaDati, because filling the arrival box raises the flag
                ' even though nothing was edited.
                BlnModifica = False
                Exit For
            End If
        Next
    End Sub
    
    Private Sub TxtTotale_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles TxtTotale.TextChanged
        CalcolaPunti()
    End Sub
    Private Sub ShowHidePenalita(ByVal visible As Boolean)
        lblPenalita.Visible = visible
        lblPenalitaH.Visible = visible
        lblAbbuono.Visible = visible
        lblAbbuonoH.Visible = visible
        lblAttraversamenti.Visible = visible
        lblAttraversamentiH.Visible = visible
    End Sub
    ''' <summary>
    ''' Opens the penalty dialog with the current label texts. Only OK copies the edited values
    ''' back, reveals the labels, marks the record modified and recomputes the total.
    ''' </summary>
    Private Sub cmdPenalita_Click(sender As Object, e As EventArgs) Handles cmdPenalita.Click
        If Atleta Is Nothing Then Exit Sub
        Using FrmPenalita As New FrmPenalita(lblPenalita.Text, lblAbbuono.Text, lblAttraversamenti.Text)
        Dim ris As DialogResult = FrmPenalita.ShowDialog
        If ris <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        lblPenalita.Text = FrmPenalita.Penalita
        lblAbbuono.Text = FrmPenalita.Abbuono
        lblAttraversamenti.Text = FrmPenalita.Attraversamenti
        ShowHidePenalita(True)
        BlnModifica = True
        CalcolaTempoFinale()
        End Using
    End Sub
  

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, CStr(1043))
    End Sub

    ''' <summary>
    ''' Maps a status to its combo index, following the item order added in Load. An unknown status
    ''' gives -1, which clears the selection.
    ''' </summary>
    Private Function GetStatoIndex(situazione As TypeSituazione) As Int32
        Select Case situazione
            Case TypeSituazione.CLA
                Return 0
            Case TypeSituazione.GAR
                Return 9
            Case TypeSituazione.DIS
                Return 1
            Case TypeSituazione.FTM
                Return 2
            Case TypeSituazione.NPA
                Return 3
            Case TypeSituazione.PAR
                Return 4
            Case TypeSituazione.ERR
                Return 5
            Case TypeSituazione.MAN
                Return 6
            Case TypeSituazione.RIT
                Return 7
            Case TypeSituazione.SQU
                Return 8
            Case Else
                Return -1
        End Select
    End Function

    ''' <summary>
    ''' Inverse of GetStatoIndex. Any index not in 0 to 9, including -1 for no selection, is read as
    ''' the missing status.
    ''' </summary>
    Private Function GetStato(index As Int32) As TypeSituazione
        Select Case index
            Case 0
                Return TypeSituazione.CLA
            Case 9
                Return TypeSituazione.GAR
            Case 1
                Return TypeSituazione.DIS
            Case 2
                Return TypeSituazione.FTM
            Case 3
                Return TypeSituazione.NPA
            Case 4
                Return TypeSituazione.PAR
            Case 5
                Return TypeSituazione.ERR
            Case 6
                Return TypeSituazione.MAN
            Case 7
                Return TypeSituazione.RIT
            Case 8
                Return TypeSituazione.SQU
            Case Else
                Return TypeSituazione.DIS
        End Select
    End Function

    ''' <summary>
    ''' Keeps a single search window. A visible one blocks a second, and a hidden one is dropped and
    ''' rebuilt from the athletes sorted by OrdinaPerNome. Closing it clears FrmCerca, and choosing
    ''' an athlete loads it through VisualizzaDati.
    ''' </summary>
    Private Sub CmdCerca_Click(sender As Object, e As EventArgs) Handles CmdCerca.Click
        If FrmCerca IsNot Nothing Then
            If FrmCerca.Visible Then
                Exit Sub
            Else
                FrmCerca = Nothing
            End If
        End If
        Dim ElencoAtleti As New List(Of DatiAtleta)
        ElencoAtleti.AddRange(Gara.Atleti.Values)
        ElencoAtleti.Sort(New OrdinaPerNome)
        FrmCerca = New FrmCercaFiltro(ElencoAtleti, True)
        AddHandler Me.FrmCerca.FormClosed, AddressOf FrmCercaFormClosed
        FrmCerca.Show()
        AddHandler FrmCerca.AtletaSelezionato, AddressOf VisualizzaDati
    End Sub
    Private Sub FrmCercaFormClosed(sender As Object, e As FormClosedEventArgs)
        FrmCerca = Nothing
    End Sub

    ''' <summary>
    ''' Both check-all buttons mark every lantern of the loaded course as punched and rescore; they
    ''' need both an athlete and a course.
    ''' </summary>
    Private Sub cmdOkTutti1_Click(sender As Object, e As EventArgs) Handles cmdOkTutti1.Click, cmdOkTutti2.Click
        If Me.Atleta Is Nothing Then Return
        If Me.Percorso Is Nothing Then Return
        For indice As Int32 = 0 To Percorso.NumeroPunti - 1
            ChkLanterna(indice).Checked = True
        Next
        CalcolaPunti()
    End Sub

End Class
