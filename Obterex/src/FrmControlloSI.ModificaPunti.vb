' Shows one athlete's punches against the course in a list view, edits those punches, derives a
' race status, computes the total time from the entered arrival, and saves it all back to the
' athlete. It also keeps a filtered grid of import messages and reloads punch data on demand or on
' a timer. The form-level Atleta, Percorso and Gara objects are read and changed in place by the
' list loaders, the punch editors, CheckErrori and Salva. ErroriList is shared by the loaders, the
' grid builder and the double-click handler. ControlloTempoArrivo must fill TxtTotale before it
' calls Salva, because Salva and CaricaListSequenzaLibera read the total from that box.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Partial Friend Class FrmControlloSI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Carica La Listview, Assegna le Lanterne
    ''' Attenzione, deve essere già aperto il file corretto
    ''' di Obterex.
    ''' </summary>
    ''' <param name="at"></param>
    ''' <param name="percorsoGara"></param>
    ''' <remarks></remarks>
    Private Function CaricaListPuntiNormaleOld(ByVal at As DatiAtleta, ByVal percorsoGara As DatiPercorso) As Integer
        '*****************************************************************************************
        'Carica i punti dell'atleta
        'Note:
        'Utilizza le Array della Classe.
        'Lanterna - Punto OK
        'Defender - Punto Doppio
        'Nessuna - Punto Errato
        'Notizie:
        '1- Tutto OK
        '2- Punto Doppio
        '3- Punto Errato
        '*****************************************************************************************

        Dim LVItem As ListViewItem
        ' Compares each punch with the course code at the same position and returns how many rows
        ' were not a match. Rows are appended without clearing ListPunti first.
        Dim Ordinamento As Short
        Dim Lanterna As LanterneIndex
        ' Because of this seed, the first punch is compared with Integer.MinValue rather than with
        ' a real previous code.
        Dim intCodice As Integer = Integer.MinValue
        Dim TempoParziale As TimeSpan
        Dim intOldCodice As Integer
        Dim intCountErr As Short = 0

        ' When NumeroPunti is 0 the upper bound is -1, so the loop body does not run and the
        ' method returns 0.
        For Ordinamento = 0 To CShort(at.NumeroPunti - 1)
            ' Keeps the previous punch so that a mismatch repeating the code just before it shows
            ' as Doppia. Example: course 31,32,33 and punches 31,31,32 give Lanterna, Doppia, then
            ' Errore (expected 33, got 32, previous 31), and the method returns 2.
            intOldCodice = intCodice
            intCodice = at.CodicePunto(Ordinamento)
            'Controllo del SI, prelevamento Codice e controllo su Percorso, Punto corretto
            If Ordinamento < percorsoGara.NumeroPunti AndAlso intCodice = percorsoGara.SequenzaPunti(Ordinamento) Then
                ' A punch at a position past the end of the course can never be a match, because
                ' the position test comes first.
                Lanterna = LanterneIndex.Lanterna
            Else
                'controllo se il punto è doppio
                If intOldCodice = intCodice Then
                    Lanterna = LanterneIndex.Doppia
                Else
                    'Se non è doppio e nemmeno corretto, evidentemente è sbagliato
                    Lanterna = LanterneIndex.Errore
                End If
                ' Both Doppia and Errore rows add to the error count.
                intCountErr = CShort(intCountErr + 1)
            End If
            ' Row text is the 1-based position padded to two digits, for example 01. The second
            ' argument picks the row image.
            LVItem = ListPunti.Items.Add(VB6.Format(Ordinamento + 1, "00"), Lanterna)
            LVItem.SubItems.Add(intCodice.ToString)

            'Controllo Parziale - Totale
            If Ordinamento = 0 Then
                TempoParziale = at.TempoSplit(Ordinamento)
            Else
                ' The leg time is the difference between cumulative splits. Example: splits 2:10
                ' and 5:00 give a leg of 2:50 on the second row.
                TempoParziale = at.TempoSplit(Ordinamento) - at.TempoSplit(Ordinamento - 1)
            End If

            LVItem.SubItems.Add(Helpers.Instance.SoloTempoPositivo(TempoParziale))
            ' The last column shows the cumulative split, not the leg.
            LVItem.SubItems.Add(Helpers.Instance.SoloTempoPositivo(at.TempoSplit(Ordinamento)))

        Next
        Return intCountErr
    End Function

    ''' <summary>
    ''' Carica La Listview, Assegna le Lanterne
    ''' Attenzione, deve essere già aperto il file corretto
    ''' di Obterex.
    ''' </summary>
    ''' <param name="at"></param>
    ''' <param name="percorsoGara"></param>
    ''' <remarks></remarks>
    Private Function CaricaListSequenzaLibera(ByVal at As DatiAtleta, ByVal percorsoGara As DatiPercorso) As Integer
        '*****************************************************************************************
        'Carica i punti dell'atleta
        'Note:
        'Utilizza le Array della Classe.
        'LanternaPlus - Punto OK
        'Defator - Punto Doppio/Non Decisivo/OO
        'Nessuna - Punto Errato
        'Notizie:
        '1- Tutto OK
        '2- Punto Doppio/Non Decisivo/OO o Punto Errato
        '*****************************************************************************************
        ListPunti.Items.Clear()
        ' The list is cleared before the null test, so a missing athlete or course leaves the list
        ' empty and returns 0.
        If at Is Nothing Or percorsoGara Is Nothing Then Return 0
        Dim LVItem As ListViewItem
        Dim Ordinamento As Short
        Dim Lanterna As LanterneIndex
        Dim intCodice As Integer = Integer.MinValue
        Dim TempoParziale As TimeSpan
        Dim intCountErr As Short = 0
        For Ordinamento = 0 To CShort(at.NumeroPunti - 1)
            intCodice = at.CodicePunto(Ordinamento)
            ' Each punch's state comes from the precomputed at.StatoSequenza. Apart from the null
            ' test, percorsoGara is not consulted here.
            Dim intStato As Enums.TypeSequenza = at.StatoSequenza(Ordinamento)
            ' Any state not listed below keeps this default image.
            Lanterna = LanterneIndex.Lanterna
            Select Case intStato
                Case Enums.TypeSequenza.Duplicate
                    Lanterna = LanterneIndex.Doppia
                Case Enums.TypeSequenza.Extra
                    Lanterna = LanterneIndex.Plus
                Case Enums.TypeSequenza.Invalid
                    Lanterna = LanterneIndex.Errore
                    ' Only Invalid punches count as errors. Duplicate and Extra rows are marked
                    ' but not counted.
                    intCountErr = CShort(intCountErr + 1)
            End Select

            LVItem = ListPunti.Items.Add(String.Format("{0:D2}", Ordinamento + 1), Lanterna)
            LVItem.SubItems.Add(intCodice.ToString)

            'Controllo Parziale - Totale
            Select Case Ordinamento
                Case 0
                    TempoParziale = at.TempoSplit(Ordinamento)
                ' The last row shows the leg from the last control to the finish, TempoTotale
                ' minus the last split. Example: splits 4:00 and 9:00 with a total of 12:30 give
                ' legs 4:00 and 3:30. With a single punch, Case 0 matches first, so that row shows
                ' its split.
                Case at.NumeroPunti - 1
                    ' When TxtTotale is empty, TempoParziale keeps the value left by the previous
                    ' row.
                    If TxtTotale.Text <> "" Then
                        TempoParziale = at.TempoTotale - at.TempoSplit(Ordinamento)
                    End If
                Case Else
                    TempoParziale = at.TempoSplit(Ordinamento) - at.TempoSplit(Ordinamento - 1)
            End Select

            LVItem.SubItems.Add(Helpers.Instance.SoloTempoPositivo(TempoParziale))
            LVItem.SubItems.Add(Helpers.Instance.SoloTempoPositivo(at.TempoSplit(Ordinamento)))

        Next
        Return intCountErr

    End Function


    ''' <summary>
    ''' Carica La Listview, Assegna le Lanterne
    ''' Attenzione, deve essere già aperto il file corretto
    ''' di Obterex.
    ''' </summary>
    ''' <param name="at"></param>
    ''' <param name="percorsoGara"></param>
    ''' <remarks></remarks>
    Private Function CaricaListSequenzaLiberaOld(ByVal at As DatiAtleta, ByVal percorsoGara As DatiPercorso) As Integer
        '*****************************************************************************************
        'Carica i punti dell'atleta
        'Note:
        'Utilizza le Array della Classe.
        'Lanterna - Punto OK
        'Defator - Punto Doppio/Non Decisivo/OO
        '*****************************************************************************************
        ListPunti.Items.Clear()
        If at Is Nothing Or percorsoGara Is Nothing Then Return 0
        Dim LVItem As ListViewItem
        Dim Ordinamento As Short
        Dim Lanterna As LanterneIndex
        Dim intCodice As Integer = Integer.MinValue
        Dim TempoParziale As TimeSpan
        Dim intCountErr As Short = 0
        ' Marks a punch correct when its code appears anywhere in the course, ignoring order and
        ' repeats.
        For Ordinamento = 0 To CShort(at.NumeroPunti - 1)
            intCodice = at.CodicePunto(Ordinamento)

            'Controllo del SI
            If ControlloPuntoSequenzaLibera(intCodice) Then
                ' The lookup in ControlloPuntoSequenzaLibera uses the form's Percorso, not the
                ' percorsoGara argument.
                Lanterna = LanterneIndex.Ok
            Else
                intCountErr = CShort(intCountErr + 1)
                Lanterna = LanterneIndex.Errore
            End If

            LVItem = ListPunti.Items.Add(VB6.Format(Ordinamento + 1, "00"), Lanterna)
            LVItem.SubItems.Add(intCodice.ToString)

            'Controllo Parziale - Totale
            Select Case Ordinamento
                Case 0
                    TempoParziale = at.TempoSplit(Ordinamento)
                Case at.NumeroPunti - 1
                    If TxtTotale.Text <> "" Then
                        TempoParziale = at.TempoTotale - at.TempoSplit(Ordinamento)
                    End If
                Case Else
                    TempoParziale = at.TempoSplit(Ordinamento) - at.TempoSplit(Ordinamento - 1)
            End Select

            LVItem.SubItems.Add(Helpers.Instance.SoloTempoPositivo(TempoParziale))
            LVItem.SubItems.Add(Helpers.Instance.SoloTempoPositivo(at.TempoSplit(Ordinamento)))

        Next
        Return intCountErr

    End Function

    ''' <summary>
    ''' Scans the course sequence linearly and returns True at the first equal code. Example: course
    ''' 31,45,32 and code 45 return True at position 1. With no course it returns False.
    ''' </summary>
    Private Function ControlloPuntoSequenzaLibera(ByRef NumeroPunto As Short) As Boolean
        If Percorso Is Nothing Then Return False
        Dim Ordinamento As Short
        For Ordinamento = 0 To CShort(Percorso.NumeroPunti - 1)
            If NumeroPunto = Percorso.SequenzaPunti(Ordinamento) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Shifts every later split and code down one slot over the removed index, then decrements the
    ''' count. Example: codes 31,32,33 with index 1 become 31,33 with a count of 2.
    ''' </summary>
    Private Sub CancellaPunto(ByRef index As Short)
        '************************************************************
        'Cancella un punto in tutti i Dati dell'atleta disponibili
        'Versione Completa
        'Note:
        'Viene cancellato il punto dalle Array e dal SubSet dell'atleta
        'Input:
        '-index: punto da cancellare
        'Output:
        '- nothing
        '************************************************************
        If Atleta Is Nothing Then Exit Sub
        ' With no punches there is nothing to shift, so the count cannot go below zero.
        If Atleta.NumeroPunti = 0 Then Exit Sub
        Dim i As Integer
        ' The last pass reads slot NumeroPunti, so the arrays need one slot beyond the current
        ' count.
        For i = index To Atleta.NumeroPunti - 1
            Atleta.TempoSplit(i) = Atleta.TempoSplit(i + 1)
            Atleta.CodicePunto(i) = Atleta.CodicePunto(i + 1)
        Next
        Atleta.NumeroPunti -= 1
    End Sub

    ''' <summary>
    ''' Opens a slot at index by shifting later entries up, then writes the new code there.
    ''' </summary>
    Private Sub AggiungiPunto(ByRef index As Short, ByRef intCodice As Short)
        '************************************************************
        'Aggiunge un punto in tutti i Dati dell'atleta
        'Note:
        'Viene creato il punto nelle Array e nel SubSet dell'atleta
        'Input:
        '-index: punto da cancellare
        'Output:
        '- nothing
        '************************************************************
        If Atleta Is Nothing Then Exit Sub
        ' Capacity is 128 punches. Once full, the insertion is silently ignored.
        If Atleta.NumeroPunti >= 128 Then Exit Sub
        ' An index at or past the end becomes an append. Because index is ByRef, the caller's
        ' variable is also changed to the clamped value.
        If index >= Atleta.NumeroPunti Then index = CShort(Atleta.NumeroPunti)
        Dim i As Integer
        ' The loop runs from the end backwards so that each entry is copied before it is
        ' overwritten.
        For i = Atleta.NumeroPunti - 1 To index Step -1
            Atleta.TempoSplit(i + 1) = Atleta.TempoSplit(i)
            Atleta.CodicePunto(i + 1) = Atleta.CodicePunto(i)
        Next
        ' The new punch copies the previous split, so its leg is zero and later legs are
        ' unchanged. Example: splits 2:00 and 5:00 with an insert at 1 become 2:00, 2:00, 5:00. At
        ' position 0 the split is zero instead.
        If index > 0 Then
            Atleta.TempoSplit(index) = Atleta.TempoSplit(index - 1)
        Else
            Atleta.TempoSplit(index) = TimeSpan.Zero
        End If
        Atleta.CodicePunto(index) = intCodice
        Atleta.NumeroPunti += 1
    End Sub

    ''' <summary>
    ''' Swaps the entry at index with the one above it (BlnUP) or below it. The neighbour must
    ''' exist, which ListPunti_Click ensures by enabling CmdUp only past the first row and CmdDown
    ''' only before the last.
    ''' </summary>
    Private Sub MuoviPunto(ByRef index As Integer, ByRef BlnUP As Boolean)
        '************************************************************
        'Aggiunge un punto in tutti i Dati dell'atleta
        'Note:
        'Viene creato il punto nelle Array e nel SubSet dell'atleta
        'Input:
        '-index: punto da cancellare
        '-Verso: -1 Su +1 Giù
        'Output:
        '- nothing
        '************************************************************
        If Atleta Is Nothing Then Exit Sub
        Dim Verso As Short
        If BlnUP Then
            Verso = -1
        Else
            Verso = 1
        End If
        ' The split moves with its code, so each time stays attached to the control where it was
        ' punched.
        Dim Tempo As TimeSpan = Atleta.TempoSplit(index)
        Dim Codice As Integer = Atleta.CodicePunto(index)
        Atleta.TempoSplit(index) = Atleta.TempoSplit(index + Verso)
        Atleta.CodicePunto(index) = Atleta.CodicePunto(index + Verso)
        Atleta.TempoSplit(index + Verso) = Tempo
        Atleta.CodicePunto(index + Verso) = Codice
    End Sub

    Private Sub CheckErrori(ByRef intErrori As Short, Optional ByRef blnForzaVerifica As Boolean = False)
        '************************************************************
        'Controlla se ci sono errori generali
        'Note:
        'non andrebbe aperto su Squalificati o Stop
        'Input:
        '- strPunti
        'Output:
        '- -1 falso/0 nothing /1 nuovo
        '************************************************************
        Dim intDiffPunti As Short
        ' The status currently chosen in the combo decides whether the check runs at all.
        Dim situazione As Enums.TypeSituazione = GetStato(CmbSituazione.SelectedIndex)
        If Not blnForzaVerifica Then
            Select Case situazione
                ' These statuses are left untouched unless blnForzaVerifica is True.
                Case Enums.TypeSituazione.SQU, Enums.TypeSituazione.NPA, Enums.TypeSituazione.DIS, Enums.TypeSituazione.PAR, Enums.TypeSituazione.FTM
                    Exit Sub
            End Select
        End If

        If Percorso Is Nothing OrElse Atleta Is Nothing Then Exit Sub
        ' When the finish is taken by manual timing and no arrival has been typed, no status is
        ' derived yet.
        If Gara.TipoTempoFine = Enums.TypeTempoFine.ManualeCrono And Trim(TxtArrivo.Text) = "" Then Exit Sub
        'Calcolo punti mancanti tra percorso ed effettivo imporato
        intDiffPunti = CShort(Percorso.NumeroPunti - Atleta.NumeroPunti)
        Select Case intDiffPunti
            Case 1, 2
                CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.MAN)
                Exit Sub
            Case Is > 2
                CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.RIT)
                Exit Sub
            Case Is < 0
                ' More punches than controls forces at least one error, so the result cannot be
                ' CLA. intErrori is ByRef, so the caller sees this change.
                If intErrori = 0 Then intErrori = 1
        End Select
        'Aggiornamento combo Situazione
        'Tutto OK, 3 Punti di errore, Gestione errori.
        'stato arrivo effettuato errore
        Select Case intErrori
            ' Zero errors means classified, and the automatic note is cleared. A negative
            ' intErrori matches no case, so the status is left as it was.
            Case 0
                CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.CLA)
                txtNoteAuto.Text = ""
            Case 1, 2
                CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.ERR)
            Case Is > 2
                CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.RIT)
        End Select
    End Sub
    ''' <summary>
    ''' Adding a course control is enabled only once a course item has focus.
    ''' </summary>
    Private Sub ListPercorso_Click(eventSender As Object, eventArgs As EventArgs) Handles ListPercorso.Click
        If ListPercorso.FocusedItem Is Nothing Then Exit Sub
        If ListPercorso.FocusedItem.Index < 0 Then Exit Sub
        CmdAggiungi.Enabled = True
    End Sub

    Private Sub ListPunti_Click(eventSender As Object, eventArgs As EventArgs) Handles ListPunti.Click
        If ListPunti.FocusedItem.Index < 0 Then
            'Molto strano
            'Il return era invertito, con la inversione, speriamo di aver corretto un baco
            'rischioso
            CmdUp.Enabled = False
            CmdDown.Enabled = False
            CmdElimina.Enabled = False
            cmdChangeTime.Enabled = False
            Exit Sub
        End If
        ' These bounds are what keep MuoviPunto from swapping past either end of the list.
        If ListPunti.FocusedItem.Index > 0 Then
            CmdUp.Enabled = True
        Else
            CmdUp.Enabled = False
        End If
        If ListPunti.FocusedItem.Index < ListPunti.Items.Count - 1 Then
            CmdDown.Enabled = True
        Else
            CmdDown.Enabled = False
        End If
        CmdElimina.Enabled = True
        cmdChangeTime.Enabled = True
    End Sub
    ''' <summary>
    ''' Athlete nodes are named AT followed by the athlete number, for example AT125 gives 125.
    ''' Other nodes, non-numeric suffixes and numbers not in Gara.Atleti are ignored.
    ''' </summary>
    Private Sub NodeSelected()
        If Tree.SelectedNode Is Nothing Then Exit Sub
        If Strings.Left(Tree.SelectedNode.Name, 2) <> "AT" Then Exit Sub
        Dim strAtleta As String = Strings.Right(Tree.SelectedNode.Name, Len(Tree.SelectedNode.Name) - 2)
        If TestNumero(strAtleta) = False Then Exit Sub
        Dim intAtleta As Integer = Evnovo.Utils.Instance.ConvertTo(strAtleta)
        If Gara.Atleti.ContainsKey(intAtleta) = False Then Exit Sub
        CaricaDatiAtleta(Gara.Atleti(intAtleta))
        ' Details are loaded before punches, in the same order the grid double-click uses.
        CaricaPuntiAtleta(Gara.Atleti(intAtleta))
    End Sub

    Private Sub TxtArrivo_TextChanged(eventSender As Object, eventArgs As EventArgs) Handles TxtArrivo.TextChanged
        ' Any edit to the arrival marks the form as modified and enables saving.
        BlnModifica = True
        cmdSalva.Enabled = True
    End Sub

    Private Sub TxtArrivo_Leave(eventSender As Object, eventArgs As EventArgs) Handles TxtArrivo.Leave
        If TxtArrivo.Text <> "" Then
            ' Leaving the box with text behaves like pressing Enter, so the arrival is validated
            ' and saved either way.
            TxtArrivo_KeyPress(TxtArrivo, New KeyPressEventArgs(Chr(13)))
        End If
    End Sub

    Private Sub TxtArrivo_KeyPress(eventSender As Object, eventArgs As KeyPressEventArgs) Handles TxtArrivo.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))
        ' Only the Enter key (code 13) triggers the check.
        If KeyAscii = 13 Then ControlloTempoArrivo()
    End Sub

    Private Sub ControlloTempoArrivo()
        Dim TpArrivo As TimeSpan
        Dim TpPartenza As TimeSpan
        Dim TpTotale As TimeSpan
        Dim TpAbbuono As TimeSpan
        Dim TempoPenalita As TimeSpan
        Dim TempoAttraversamenti As TimeSpan
        Dim TempoSfasamentoPartenza As TimeSpan


        ' The start offset is added when SfasamentoPositivo is set and subtracted otherwise.
        If Gara.SfasamentoPositivo Then
            TempoSfasamentoPartenza = Gara.TempoSfasamentoPartenza
        Else
            TempoSfasamentoPartenza = TimeSpan.Zero - Gara.TempoSfasamentoPartenza
        End If

        ' Any runtime error from here on, including a failed conversion of the other time boxes,
        ' shows the message and clears the arrival.
        On Error GoTo errore
        ' Input with digits only is reformatted. Six characters such as 123456 become 12.34.56,
        ' and five such as 93005 become 9.30.05. Any other length is rejected.
        If Not TxtArrivo.Text.Contains(":") And Not TxtArrivo.Text.Contains(".") Then
            If TxtArrivo.Text.Length = 6 Then
                TxtArrivo.Text = String.Format("{0}.{1}.{2}", Strings.Left(TxtArrivo.Text, 2), Mid(TxtArrivo.Text, 3, 2), Strings.Right(TxtArrivo.Text, 2))
            Else
                If TxtArrivo.Text.Length = 5 Then
                    TxtArrivo.Text = String.Format("{0}.{1}.{2}", Strings.Left(TxtArrivo.Text, 1), Mid(TxtArrivo.Text, 2, 2), Strings.Right(TxtArrivo.Text, 2))
                Else
                    MsgBox("Inserimento Tempo Non Corretto.", MsgBoxStyle.Exclamation, "Obterex")
                    Exit Sub
                End If
            End If

        End If
        If Not Utils.Instance.IsValidStringTs(TxtArrivo.Text) Then
            MsgBox("Inserimento Tempo Non Corretto.", MsgBoxStyle.Exclamation, "Obterex")
            TxtArrivo.Text = ""
            Exit Sub
        End If

        TpPartenza = Utils.Instance.StringToTs(TxtPartenza.Text)
        TpArrivo = Utils.Instance.StringToTs(TxtArrivo.Text)
        TpAbbuono = Utils.Instance.StringToTs(txtAbbuono.Text)
        TempoPenalita = Utils.Instance.StringToTs(txtPenalita.Text)
        TempoAttraversamenti = Utils.Instance.StringToTs(txtAttraversamenti.Text)
        ' Example: start 10:00:00, arrival 11:02:30, no offset, bonus 1:00, penalty 2:00 and
        ' crossings 0:30 give 1:02:30 - 1:00 + 2:00 - 0:30 = 1:03:00.
        TpTotale = TpArrivo - TpPartenza + TempoSfasamentoPartenza - TpAbbuono + TempoPenalita - TempoAttraversamenti
        ' A negative result is clamped to zero.
        If TpTotale.TotalSeconds < 0 Then TpTotale = New TimeSpan(0, 0, 0)
        TxtTotale.Text = Utils.Instance.TsToString(TpTotale, MyEngine.Instance.Opzioni.StampaDecimi)
        ' Only an IP status is changed automatically here, to FT or CL depending on the maximum
        ' race time.
        If Strings.Left(CmbSituazione.Text, 2) = "IP" Then
            If TpTotale > Gara.TempoMassimo Then
                CmbSituazione.Text = "FT - Fuori Tempo Massimo"
            Else
                CmbSituazione.Text = "CL - Classificato"
            End If
        End If
        ' Runs after TxtTotale is filled, so the new total is the one stored.
        Salva()
        Exit Sub
errore:
        MsgBox("Inserimento Tempo Non Corretto.", MsgBoxStyle.Exclamation, "Obterex")
        TxtArrivo.Text = ""

    End Sub

    Private Sub Salva()
        '************************************************************
        'Salva le modifiche sulla gestione del database
        'Note:
        'Routine senza gestione interale, deve esserci giù un atleta
        '************************************************************
        Dim cat As DatiCategoria
        If Atleta Is Nothing Then Exit Sub
        ' No save happens while LoadInProgress is set.
        If LoadInProgress Then Exit Sub
        On Error GoTo errore
        If CmbSituazione.SelectedIndex < 0 Then
            MsgBox(LM.T("Errore inserimento situazione."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If

        Dim situazione As Enums.TypeSituazione = GetStato(CmbSituazione.SelectedIndex)
        ' A classified status cannot be stored without an arrival time.
        If TxtArrivo.Text = "" And situazione = Enums.TypeSituazione.CLA Then
            MsgBox(LM.T("Manca Tempo di Arrivo."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Exit Sub
        End If
        If TxtTotale.Text <> "" And TxtArrivo.Text <> "" Then
            ' A PAR status that was not set by hand becomes FTM when the total exceeds
            ' TempoMassimo, and CLA otherwise.
            If situazione = Enums.TypeSituazione.PAR And Not BlnModificaSituazione Then
                'Metto la situazione a Incerto utomaticamente se il tempo eccede il limite di Gara
                'altrimenti metto a classificato
                If (Utils.Instance.StringToTs(TxtTotale.Text) > Gara.TempoMassimo) And (situazione <> Enums.TypeSituazione.SQU) And (situazione <> Enums.TypeSituazione.RIT) And (situazione <> Enums.TypeSituazione.NPA) Then
                    CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.FTM)
                Else
                    CmbSituazione.SelectedIndex = GetStatoIndex(Enums.TypeSituazione.CLA)
                End If
            End If
        End If
        ' The status stored is the one in the combo, including the automatic change above.
        Atleta.Situazione = GetStato(CmbSituazione.SelectedIndex)
        ' Empty arrival or total boxes leave the stored times as they were, whereas bonus and
        ' penalty are always overwritten.
        If Trim(TxtArrivo.Text) <> "" Then
            Atleta.TempoArrivo = Utils.Instance.StringToTs(TxtArrivo.Text)
        End If
        If Trim(TxtTotale.Text) <> "" Then
            Atleta.TempoTotale = Utils.Instance.StringToTs(TxtTotale.Text)
        End If
        Atleta.TempoAbbuono = Utils.Instance.StringToTs(txtAbbuono.Text)
        Atleta.TempoPenalita = Utils.Instance.StringToTs(txtPenalita.Text)
        Atleta.SportIdentControllo = False
        Atleta.Note = txtNote.Text
        Atleta.NoteAuto = txtNoteAuto.Text
        Atleta.SubJudice = chkSubJudice.Checked
        Atleta.LastUpdate = Date.Now
        Atleta.Fotofinish = CInt(udFotofinish.Value)

        ' The athlete's category, when it is found, is flagged as modified.
        cat = Gara.GetCategoria(Atleta.Categoria)
        If cat Is Nothing = False Then
            cat.Modificata = True
        End If
        ' Only after every field is stored is the file marked changed, the dirty state cleared and
        ' a Status update sent for this athlete.
        frmMain.Instance.ModificaFile()
        cmdSalva.Enabled = False
        BlnModifica = False

        UpdateDispatcher.Instance.SendUpdate(Net.UpdateDispacherType.Status, Atleta)


        Exit Sub
errore:
        MsgBox(LM.T("Errore inserimento dati."), MsgBoxStyle.Exclamation, LM.T("Errore"))
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from ErroriList, skipping message types whose checkbox is off.
    ''' </summary>
    Private Sub UpdateGriglia()
        Griglia.RowCount = 0

        For i As Integer = 0 To ErroriList.Count - 1
            Dim Err As ErroreImport = ErroriList(i)

            Select Case Err.Tipo
                Case TipoErrore.Errore
                    If chkShowError.Checked = False Then Continue For
                Case TipoErrore.Info
                    If chkShowInfo.Checked = False Then Continue For
                Case TipoErrore.Warning
                    If chkShowWarning.Checked = False Then Continue For
            End Select

            Dim RigaOrdinata As Integer = Griglia.Rows.Add
            ' Column 0 stores the position in ErroriList rather than the grid row, so a
            ' double-click still finds the right entry when filtered. Example: Info, Errore,
            ' Warning with Info hidden gives rows holding 1 and 2.
            Griglia(0, RigaOrdinata).Value = i
            Griglia(1, RigaOrdinata).Value = Err.Image
            Griglia(2, RigaOrdinata).Value = Err.Data.ToString("T")
            Griglia(3, RigaOrdinata).Value = Err.Messaggio

        Next
    End Sub

    Private Sub FiltriCheckedChanged(sender As Object, e As EventArgs) Handles chkShowInfo.CheckedChanged, chkShowWarning.CheckedChanged, chkShowError.CheckedChanged
        UpdateGriglia()
    End Sub

    ''' <summary>
    ''' Counts messages per type for the checkbox captions, then redraws the grid with the current
    ''' filters.
    ''' </summary>
    Private Sub UpdateErrori()
        Dim Err As Integer = 0
        Dim Info As Integer = 0
        Dim Warn As Integer = 0

        For Each E As ErroreImport In ErroriList
            Select Case E.Tipo
                Case TipoErrore.Errore
                    Err += 1
                Case TipoErrore.Info
                    Info += 1
                Case TipoErrore.Warning
                    Warn += 1
            End Select
        Next

        chkShowError.Text = LM.T("{0} Errori", {Err})
        chkShowInfo.Text = LM.T("{0} Info", {Info})
        chkShowWarning.Text = LM.T("{0} Controllo", {Warn})

        UpdateGriglia()
    End Sub

    Private Sub cmdCancellaLog_Click(sender As Object, e As EventArgs) Handles cmdCancellaLog.Click
        ' Clears the log, then refreshes the counts and the grid so both show empty.
        ErroriList.Clear()
        UpdateErrori()
    End Sub

    Private Sub cmdRicaricaTutto_Click(sender As Object, e As EventArgs) Handles cmdRicaricaTutto.Click
        If ControllaFile() = False Then Exit Sub
        ' Confirmation is required, because reloading discards manual edits.
        If MessageBox.Show(LM.T("Questa operazione cancellerà tutte le modifiche manuali effettuate, Continuare?") & vbCrLf & vbCrLf & LM.T("(Sono esclusi gli Squalificati - per resettare anche loro prima metterli IP da modifiche rapide)"), LM.T("Ricarica Tutto"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        For Each F As String In Gara.PercorsiSportIdent
            ' A missing file is reported and skipped, and the remaining files are still processed.
            If IO.File.Exists(F) = False Then
                MessageBox.Show(LM.T("File '{0}' mancante", F), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Continue For
            End If

            ' Files are dispatched by extension, compared in lower case. Other extensions are
            ' ignored.
            Select Case IO.Path.GetExtension(F).ToLowerInvariant
                Case ".exe", ".oc2"
                    ImportCrono.Instance.ImportaFile(F, True, False)
                Case ".osc", ".ord"
                    ' The log and the list of unmatched cards are cleared before each .osc or .ord
                    ' file, so with two such files only the second one's messages remain.
                    ErroriList.Clear()
                    Gara.CardNonTrovate.Clear()
                    ErroriList.AddRange(ImportCallero.Instance.ApriSportIdent(F, ModalitaCaricaSI.RicaricaTutto, Nothing))
                    UpdateErrori()
            End Select

        Next

    End Sub

    Private Sub cmdStart_Click(sender As Object, e As EventArgs) Handles cmdStart.Click
        ' The running flag and interval are stored in Gara before the timer starts.
        Gara.SITimerOn = True
        Gara.SIRefreshTime = CInt(txtIntervallo.Value)
        StartTimer()
    End Sub

    Private Sub StartTimer()
        ' Seconds become milliseconds, for example 30 gives 30000. SIRefreshTime must be at least
        ' 1, because a Forms timer rejects an interval below 1.
        TimerSI.Interval = Gara.SIRefreshTime * 1000
        TimerSI.Start()
        cmdStart.Visible = False
        cmdStop.Visible = True
        Text = LM.T("Controllo Sequenza - Caricamento Automatico ATTIVO")
        Try
            ' A failure loading the icon is ignored, so the timer state is still shown through the
            ' caption.
            Icon = Evnovo.Image.ImgLib.GetResIcon(Me.GetType().Assembly, "Obterex.IconaVerde.ico")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub StopTimer()
        ' Stopping does not change Gara.SITimerOn.
        TimerSI.Stop()
        cmdStart.Visible = True
        cmdStop.Visible = False
        Text = LM.T("Controllo Sequenza - Caricamento Automatico NON ATTIVO")
        Try
            Icon = Evnovo.Image.ImgLib.GetResIcon(Me.GetType().Assembly, "Obterex.IconaRossa.ico")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub FrmControlloSI_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If TimerSI.Enabled Then
            ' Gara.SITimerOn is left True when the timer was running at close. The interval is
            ' also stored, and any open helper forms are closed.
            StopTimer()
            Gara.SITimerOn = True
        End If

        If FrmLeggenda IsNot Nothing AndAlso FrmLeggenda.Visible Then
            FrmLeggenda.Close()
        End If

        Gara.SIRefreshTime = CInt(txtIntervallo.Value)
        If FrmCerca IsNot Nothing Then
            Try
                FrmCerca.Close()
            Catch ex As Exception
            End Try
        End If

    End Sub


    Private Sub TimerSI_Tick(sender As Object, e As EventArgs) Handles TimerSI.Tick
        ' TimerOn stops a tick from starting a new load while the previous CaricaDati call is
        ' still running.
        If TimerOn Then Exit Sub
        TimerOn = True
        ' New messages are appended, so the log keeps growing until it is cleared.
        ErroriList.AddRange(CaricaDati())
        UpdateErrori()
        TimerOn = False
    End Sub

    Private Sub cmdStop_Click(sender As Object, e As EventArgs) Handles cmdStop.Click
        StopTimer()
    End Sub

    Private Sub cmdCarica2_Click(sender As Object, e As EventArgs) Handles cmdCarica2.Click
        ' Performs the same load as a timer tick, but only once reader files are configured.
        If ControllaFile() = False Then Exit Sub
        ErroriList.AddRange(CaricaDati())
        UpdateErrori()
    End Sub

    Private Sub Tree_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles Tree.AfterSelect
        NodeSelected()
    End Sub

    Private Sub chkEliminaDoppie_CheckedChanged(sender As Object, e As EventArgs) Handles chkEliminaDoppie.CheckedChanged
        If chkEliminaDoppie.Checked Then
            ' The button image follows the checked state: 0 when checked, 1 otherwise.
            chkEliminaDoppie.ImageIndex = 0
        Else
            chkEliminaDoppie.ImageIndex = 1
        End If
    End Sub

    Private Sub Griglia_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles Griglia.CellMouseDoubleClick
        Dim Index As Integer
        Dim Errore As ErroreImport

        Try
            ' Reads the stored ErroriList position. If reading it fails, as on a header
            ' double-click with a row index of -1, the handler exits.
            Index = CInt(Griglia(0, e.RowIndex).Value)
        Catch ex As Exception
            Exit Sub
        End Try

        ' The range test guards against a log that changed after the grid was built.
        If Index < 0 Or Index >= ErroriList.Count Then Exit Sub

        Errore = ErroriList(Index)
        If Errore Is Nothing Then Exit Sub

        If Errore.Atleta IsNot Nothing Then
            CaricaDatiAtleta(Errore.Atleta)
            CaricaPuntiAtleta(Errore.Atleta)
        End If

    End Sub

    Private Sub txtNote_TextChanged(sender As Object, e As EventArgs) Handles txtNote.TextChanged

        ' Editing notes marks the form dirty in the same way as editing the arrival.
        BlnModifica = True
        cmdSalva.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns False when no reader files are set, even after the settings dialog closes, so the
    ''' caller's action must be started again.
    ''' </summary>
    Private Function ControllaFile() As Boolean
        If Gara.PercorsiSportIdent.Count <= 0 Then
            MsgBox(LM.T("Impostare il file Reader."), MsgBoxStyle.Exclamation, LM.T("Errore"))
            Dim Frm As New FrmImpostaFileSportIdent
            Frm.ShowDialog()
            Return False
        End If
        Return True
    End Function
End Class
