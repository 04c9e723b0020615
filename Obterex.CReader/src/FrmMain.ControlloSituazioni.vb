' Processes one downloaded card inside the main form. VisualizzaNome works out which athlete the
' card belongs to: test cards, trial-category registration, name prompts, duplicate cards, and
' reloading the race file when data is incomplete. It then removes duplicate punches, sets the
' start, asks GetSituazione for the result and writes time, status and points onto both the
' download record and the athlete before logging and notifying. GetSituazione dispatches by race
' type to ControlloNormale, ControlloScore or ControlloSeqLibera, then forces MAN when a required
' start or finish punch is absent. Everything works through shared form state (Gara, FileGara,
' Impostazioni, Monitor and the Log box), and times are folded into a 12-hour cycle by
' GetFormato12 and CalcolaIntermedio.
Imports System.Drawing.Printing
Imports Obterex.Engine.Dati
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati.Helpers
Imports Obterex.Langs
Imports System.Threading

Partial Friend Class FrmMain
    Inherits Form

    'Form Secondarie

    'Preferenze
    'Stato Reader
    'File in elaborazione

#Region "Costruttore"

#End Region

#Region "Reading"

#Region "Visualizza e controllo situazioni"

    ''' <summary>
    ''' Returns the result for the card and mutates tempi (Disable, Extra, TempoFinale, Categoria,
    ''' Stato) and the matched athlete. errore becomes True only when no athlete is found or a relay
    ''' start time or course is missing. The Annulla and test-card returns leave it False, so
    ''' callers must test both the result and errore.
    ''' </summary>
    Public Function VisualizzaNome(ByRef callero As Integer, tempi As DatiSITempi, ByRef intPunti As Int16, ByRef strPosizione As String, ByRef errore As Boolean) As SituazioneType
        ' Reset first because errore is ByRef and every early return below relies on it already
        ' being False.
        errore = False

        Dim sit As SituazioneType

        ' Test cards stop here before any lookup, so neither tempi nor any athlete is touched.
        If TestCards.Contains(callero) Then
            AddLog("CALLERO TEST", Color.DarkOliveGreen.ToArgb)
            Monitor?.SetError("CALLERO TEST")
            Return SituazioneType.SituazioneNESSUNA
        End If

        ' A card listed in CategorieProva opens a registration dialog. Cancelling disables the
        ' record and saves, which discards the download. Accepting stores the dialog data in
        ' tempi.Extra and saves it before the athlete lookup further down.
        If Gara IsNot Nothing AndAlso Gara.CategorieProva.ContainsKey(callero) Then
            Dim c As New FrmNuovaIscrizione(Gara.CategorieProva(callero))
            If c.ShowDialog() <> DialogResult.OK Then
                'Eliminiamo la registrazione
                tempi.Disable = True
                ' The save handler is called directly with Nothing arguments so the disabled flag
                ' is persisted at once.
                MnuFileSalva_Click(Nothing, Nothing)

                Return SituazioneType.Annulla
            Else
                tempi.Extra = c.Dati
                MnuFileSalva_Click(Nothing, Nothing)
            End If
        End If

        ' With RichiediNomeSoloNoleggio set, only cards listed in CalleroNoleggio are asked for a
        ' name; otherwise every card is. This test reads tempi.Callero, not the callero parameter.
        If (Gara IsNot Nothing) AndAlso Gara.RichiediNomeScarico Then
            If (Not Gara.RichiediNomeSoloNoleggio) OrElse (Gara.CalleroNoleggio.Contains(tempi.Callero)) Then
                'Cercare Atleta
                Dim a As DatiAtleta = CercaAtleta(tempi.Callero)
                If (a Is Nothing) Then
                    'Lettura annullata, lascio senza modificare l'atleta.

                    Return SituazioneType.Annulla
                End If
                tempi.Extra = CreaDatiScarico(a)
                MnuFileSalva_Click(Nothing, Nothing)
            End If
        Else
            ' Duplicate-card handling runs only when the name prompt is off. The dialog is shown
            ' only if GetAtletaDaCalleroDoppia cannot resolve the athlete by itself.
            If CardDoppie.Contains(callero) Then
                Dim a As DatiAtleta = GetAtletaDaCalleroDoppia(tempi)
                If (a Is Nothing) Then
                    Dim c As New FrmCardDoppia(Gara, tempi.Callero)
                    If (c.ShowDialog() <> DialogResult.OK) Then
                        'Lettura annullata, lascio senza modificare l'atleta.
                        'Cancelliamo il record
                        tempi.Disable = True
                        MnuFileSalva_Click(Nothing, Nothing)

                        Return SituazioneType.Annulla
                    End If
                    a = c.Atleta
                End If
                tempi.Extra = CreaDatiScarico(a)
                MnuFileSalva_Click(Nothing, Nothing)
            End If
        End If

        'Cerca atleta
        Dim y As DatiAtleta = GetAtletaFromScarico(tempi)
        ' When the download data does not identify an athlete, the race file is reread from disk
        ' and searched again by primary or backup card number. This picks up entries added
        ' elsewhere since the file was loaded.
        If y Is Nothing Then
            'Ricarichiamo il file
            ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
            AddLog(LM.T("Ricarica file gara."), Color.Black.ToArgb)
            y = FindIndexAtleta(callero)
            If y Is Nothing Then
                ' With ApriModificaCallero on, the user may edit the card assignment, and the
                ' search is repeated once afterwards.
                If (Impostazioni.ApriModificaCallero) Then
                    Beep(TipoBeep.NonTrovata)
                    ModificaDato(TypeModifica.CalleRo)
                    y = FindIndexAtleta(callero)
                End If
            End If
        End If

        ' For a relay leg after the first that has no start time, is not a launched leg, and
        ' belongs to a category with more than one runner, the file is reloaded once. The method
        ' then aborts with errore True even if the reload supplied the time. Exit Function leaves
        ' the return value at the enum default.
        If Gara IsNot Nothing AndAlso Gara.TipoGara = TypeGara.Staffetta AndAlso y IsNot Nothing Then
            Dim cat As DatiCategoria = Gara.GetCategoria(y.Categoria)
            Dim st As DatiStaffetta = Gara.GetStaffetta(y)
            If st IsNot Nothing AndAlso y.Frazione > 1 AndAlso y.TempoPartenza.TotalSeconds = 0 AndAlso Not y.StaffettaLancio AndAlso cat IsNot Nothing AndAlso cat.Frazionisti > 1 Then
                'Ricarichiamo il file
                ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
                AddLog(LM.T("Ricarica file gara."), Color.Black.ToArgb)
                y = FindIndexAtleta(callero)
                If y IsNot Nothing AndAlso y.TempoPartenza.TotalSeconds = 0 Then
                    AddLog(LM.T("TEMPO PARTENZA NON PRESENTE."), Color.Red.ToArgb)
                    Monitor?.SetError("TEMPO PARTENZA NON PRESENTE.")
                End If
                errore = True
                Exit Function
            End If
        End If

        ' On multi-course races an athlete with no course triggers a reload and, if
        ' NotificaPercorso is set, a course prompt. The method aborts only if the course is still
        ' empty after both.
        If (Gara IsNot Nothing) AndAlso Gara.MultiPercorso AndAlso (y IsNot Nothing) AndAlso String.IsNullOrEmpty(y.Percorso) Then
            'Ricarichiamo il file
            ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
            AddLog(LM.T("Ricarica file gara."), Color.Black.ToArgb)
            y = FindIndexAtleta(callero)
            If (y IsNot Nothing) AndAlso (String.IsNullOrEmpty(y.Percorso) AndAlso Impostazioni.NotificaPercorso) Then
                Beep(TipoBeep.Percorso)
                ModificaPercorso(y, tempi)
            End If
            If (y IsNot Nothing) AndAlso String.IsNullOrEmpty(y.Percorso) Then
                AddLog(LM.T("PERCORSO NON PRESENTE."), Color.Red.ToArgb)
                Monitor?.SetError("PERCORSO NON PRESENTE.")
                errore = True
                Exit Function
            End If
        End If

        ' Reached when every lookup and retry above failed. The result stays SituazioneNESSUNA and
        ' errore is set.
        If y Is Nothing Then
            AddLog(LM.T("Card non associata a nessun atleta."), Color.Red.ToArgb)
            If (Monitor IsNot Nothing) Then
                Monitor.Clear()
                Monitor.SetError("Card non associata a nessun atleta.")
            End If
            VisualizzaNome = SituazioneType.SituazioneNESSUNA
            tempi.CopiaArray()

            ' When ApriModificaCallero is on, the not-found beep has already sounded before the
            ' edit dialog.
            If Impostazioni.NonTrovataBeep And Not Impostazioni.ApriModificaCallero Then
                Beep(TipoBeep.NonTrovata)
            End If
            ' The balloon is shown only when NonTrovataPopup is set; the not-found beep above is
            ' governed separately.
            If Impostazioni.NonTrovataPopup Then
                NotifyIcon.BalloonTipTitle = LM.T("Card Non Trovata")
                NotifyIcon.BalloonTipText = LM.T("Card '{0}' non associata a nessun atleta.", callero)
                NotifyIcon.Visible = True
                NotifyIcon.ShowBalloonTip(300000)
            End If
            errore = True
        Else
            ' Recorded before any checks so other parts of the form can refer to the last athlete
            ' read.
            LastAtleta = y
            'Esegui eliminazione dei punzoni doppi
            EliminaPunzonatureDoppie(y, tempi)

            ' Order matters here: duplicates are removed before GetSituazione so the checks see
            ' the cleaned punch data, and the start is updated before GetFinalTime uses it.
            UpdatePartenza(tempi, y, GetTempoPartenza())
            'Eseguiamo il controllo e mettiamo le cose in giusta posizione
            sit = GetSituazione(y, tempi, intPunti, True)
            VisualizzaNome = sit

            ' Computed after GetSituazione, so the score penalty in ControlloScore and this final
            ' time both derive from the same start.
            tempi.TempoFinale = GetFinalTime(GetTempoPartenza, y, tempi)

            tempi.Categoria = y.Categoria
            ' With SpostaCardStaffetta the download is tied to the athlete found, replacing any
            ' Extra set earlier in this method.
            If Gara IsNot Nothing AndAlso Gara.SpostaCardStaffetta Then
                tempi.Extra = CreaDatiScarico(y)
            End If

            If Impostazioni.NotificaNoleggioLog AndAlso y.Noleggi(0) Then
                AddLog(LM.T("CARD A NOLEGGIO"), Color.Red.ToArgb, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)
            End If

            Dim nol2 As Integer
            ' CheckNoleggio2 returns an index into Gara.Noleggi; any value above 0 means a match
            ' and selects the description shown.
            nol2 = CheckNoleggio2(y, Impostazioni.Noleggio2Log)
            If nol2 > 0 Then
                AddLog(LM.T("NOLEGGIO {0}: {1}", nol2, Gara.Noleggi(nol2).Descrizione), Color.Red.ToArgb, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)
            End If

            AddLog(String.Format("{0} - {1} - {2} - {3} - {4}  ", y.Pettorale, y.GetNome, y.Nazione, y.Societa, y.Categoria), 0, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)

            ' A match on CalleRo2 means the athlete ran with the backup card.
            If tempi.Callero = y.CalleRo2 Then
                AddLog(LM.T("BACKUP"), Color.DarkBlue.ToArgb, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)
            End If
            ' Only CLA, ERR and MAN get a status text; SituazioneNESSUNA and any other value leave
            ' Stato empty.
            Select Case sit
                Case SituazioneType.SituazioneCLA
                    tempi.Stato = "CLA" '"CLASSIFICATO"
                Case SituazioneType.SituazioneERR
                    tempi.Stato = "ERR"
                Case SituazioneType.SituazioneMAN
                    tempi.Stato = "MAN"
                Case Else
                    tempi.Stato = ""
            End Select

            ' y is always set in this branch, so only Gara decides between updating the athlete
            ' and asking FileGara for a position.
            If (y IsNot Nothing) AndAlso (Gara IsNot Nothing) Then
                ' The counters move only while the athlete is still PAR or GAR. Situazione is
                ' overwritten just below, so a second download of the same card is not counted
                ' twice.
                If y.Situazione = TypeSituazione.PAR OrElse y.Situazione = TypeSituazione.GAR Then
                    StatArrivati += 1
                    StatInGara -= 1
                    UpdateStat()
                End If

                'Aggiorniamo le statistiche atleta
                If tempi.Stato = "CLA" Then
                    y.Situazione = TypeSituazione.CLA
                ElseIf tempi.Stato = "ERR" Then
                    y.Situazione = TypeSituazione.ERR
                ElseIf tempi.Stato = "MAN" Then
                    y.Situazione = TypeSituazione.MAN
                Else
                    ' Any result other than CLA, ERR or MAN is stored as -1, a state outside the engine's list.
                    y.Situazione = CType(-1, TypeSituazione)
                End If
                y.TempoTotale = tempi.TempoFinale
                y.PuntiTotali = intPunti

                'Calcolo della posizione
                strPosizione = Gara.GetPosizioneString(y)

            Else
                ' Without a loaded race the position comes from the download file alone.
                strPosizione = FileGara.GetPositione(tempi)

            End If

            ' Milliseconds are printed only when the final time has a non-zero millisecond part.
            Dim testoTempo As String = LM.T("Tempo: {0} Pos: {1}   ", Utils.Instance.TsToString(tempi.TempoFinale, tempi.TempoFinale.Milliseconds <> 0), strPosizione)
            AddLog(testoTempo, 0, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)
            Dim situazione As String = ""
            ' ERR and MAN lines have the error detail from GetStringaErrore appended; other
            ' results log no situation line, and situazione stays empty for the monitor.
            Select Case sit
                Case SituazioneType.SituazioneCLA
                    situazione = LM.T("Situazione: CL - Classificato")
                    AddLog(situazione, Color.FromArgb(14, 127, 0))
                Case SituazioneType.SituazioneERR
                    situazione = LM.T("Situazione: PE - Punzonatura Errata")
                    AddLog(situazione & GetStringaErrore(tempi), Color.FromArgb(0, 106, 255))

                Case SituazioneType.SituazioneMAN
                    situazione = LM.T("Situazione: PM - Punzonatura Mancante")
                    AddLog(situazione & GetStringaErrore(tempi), Color.FromArgb(0, 106, 255))
            End Select
            ' The monitor window is opened automatically only if the setting asks for it and it is
            ' not already open.
            If (Impostazioni.ApriFinestraMonitor AndAlso Monitor Is Nothing) Then
                mnuUtilitaMostraMonitor_Click(Nothing, Nothing)
            End If

            ' The fourth argument flags the entry as not classified whenever the athlete's stored
            ' situation is anything but CLA.
            Monitor?.SetScarico(String.Format("{0} - {1} - {2}", y.Pettorale, y.GetNome.ToUpperInvariant(), y.Nazione), String.Format("{0} - {1}", y.Categoria, y.GetNomeSocieta), testoTempo, y.Situazione <> TypeSituazione.CLA, situazione, CStr(IIf(y.Noleggio0, LM.T("CARD A NOLEGGIO"), "")))
            If Impostazioni.NotificaNoleggioPopup AndAlso y.Noleggi(0) Then
                NotifyIcon.BalloonTipTitle = LM.T("Noleggio")
                NotifyIcon.BalloonTipText = LM.T("Card '{0}' da ritirare.", y.CalleRo)
                NotifyIcon.Visible = True
                NotifyIcon.ShowBalloonTip(300000)
            End If

            Dim nol1 As Integer
            nol1 = CheckNoleggio2(y, Impostazioni.Noleggio2Popup)
            If nol1 > 0 Then
                NotifyIcon.BalloonTipTitle = LM.T("Noleggio {0}", nol1)
                NotifyIcon.BalloonTipText = LM.T("Noleggio {0}: {1}", nol1, Gara.Noleggi(nol1).Descrizione)
                NotifyIcon.Visible = True
                NotifyIcon.ShowBalloonTip(300000)
            End If

            ' The rental beeps sound regardless of the log, popup and message box settings.
            If y.Noleggi(0) Then
                Beep(TipoBeep.Noleggio)
            End If
            If (BeepNoleggio2(y)) Then
                Beep(TipoBeep.Noleggio2)
            End If

            If Impostazioni.NotificaNoleggioMsgBox AndAlso y.Noleggi(0) Then
                MessageBox.Show(LM.T("Card '{0}' da ritirare.", y.CalleRo), LM.T("Noleggio"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            ' nol1 is reused with a different setting, so the message box may match a different
            ' rental than the popup did.
            nol1 = CheckNoleggio2(y, Impostazioni.Noleggio2Messaggio)
            If nol1 > 0 Then
                MessageBox.Show(LM.T("Noleggio {0}: {1}", nol1, Gara.Noleggi(nol1).Descrizione), LM.T("Noleggio {0}", nol1), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        End If
    End Function

    ''' <summary>
    ''' Requires Gara to be loaded. The race type picks the check; the start and finish checks below
    ''' can then override the result with MAN, whatever the type check returned. Example: a normal
    ''' race that checks CLA but has MancaFinish set while finish timing is SportIdent ends as MAN.
    ''' An unrecognised race type stays SituazioneNESSUNA unless overridden.
    ''' </summary>
    Public Function GetSituazione(atleta As DatiAtleta, tempi As DatiSITempi, ByRef intPunti As Int16, showlog As Boolean) As SituazioneType
        Dim sit As SituazioneType = SituazioneType.SituazioneNESSUNA

        Select Case Gara.TipoGara
            Case TypeGara.Normale
                'Gara Standard
                sit = ControlloNormale(atleta, tempi)
            Case TypeGara.Score
                'Gara Score
                tempi.CopiaArray()
                sit = ControlloScore(atleta, tempi, intPunti)
                tempi.Punti = intPunti
                If (showlog = True) Then
                    AddLog(" " & LM.T("Punti:") & " " & Str(intPunti) & " ", 0, False, Impostazioni.LogUnaRiga)
                End If

            Case TypeGara.SequenzaLibera

                sit = ControlloSeqLibera(atleta, tempi)

            Case TypeGara.Staffetta

                sit = ControlloNormale(atleta, tempi)
                ' Relays use the normal sequence check, then derive relay times from the card's
                ' finish time.
                ImpostaTempiStaffetta(atleta, tempi.TempoArrivoSportIdent)
        End Select

        'Controllo Finish
        If (Gara.TipoTempoFine = TypeTempoFine.SportIdent) Then
            If Gara.UsaPuntoFinish Then
                If Not Funzioni.PuntoValido(tempi, Gara.PuntoFinish) Then
                    sit = SituazioneType.SituazioneMAN
                End If
            ElseIf Gara.UsaFinish2 Then
                If tempi.MancaFinish2 Then
                    sit = SituazioneType.SituazioneMAN
                End If
            ElseIf Gara.UsaFinish3 Then
                If tempi.MancaFinish3 Then
                    sit = SituazioneType.SituazioneMAN
                End If
            Else
                If tempi.MancaFinish Then
                    sit = SituazioneType.SituazioneMAN
                End If
            End If
        End If

        'Controllo Partenza
        If (Gara.TipoTempoPartenza = TypePartenza.Sportident) Then
            If Gara.UsaPuntoStart Then
                If Not Funzioni.PuntoValido(tempi, Gara.PuntoStart) Then
                    sit = SituazioneType.SituazioneMAN
                End If
            ElseIf Gara.UsaStart2 Then
                If tempi.MancaStart2 Then
                    sit = SituazioneType.SituazioneMAN
                End If
            ElseIf Gara.UsaStart3 Then
                If tempi.MancaStart3 Then
                    sit = SituazioneType.SituazioneMAN
                End If
            Else
                If tempi.MancaStart Then
                    sit = SituazioneType.SituazioneMAN
                End If
            End If
        End If
        Return sit
    End Function

    ''' <summary>
    ''' When ValidaLanterneMancanti is on, the race's broken stations are passed so the duplicate
    ''' removal can take them into account; otherwise an empty list is passed. Without a race only
    ''' CopiaArray runs.
    ''' </summary>
    Public Sub EliminaPunzonatureDoppie(atleta As DatiAtleta, tempi As DatiSITempi)
        If (Gara IsNot Nothing) Then
            If ValidaLanterneMancanti Then
                tempi.EliminaPunzunatureDoppie(Gara.GetPercorso(atleta), Gara.TipoGara, Gara.StazioniNonFunzionanti, True)
            Else
                tempi.EliminaPunzunatureDoppie(Gara.GetPercorso(atleta), Gara.TipoGara, New List(Of Integer), True)
            End If
        Else
            tempi.CopiaArray()
        End If
    End Sub

    ''' <summary>
    ''' Walks the course controls in order and stops at the first index CheckStampaPunto rejects. A
    ''' failure counts as missing (MAN) when fewer punches remain than the course has controls,
    ''' otherwise as wrong (ERR). Example: with 10 controls, 9 punches and a failure give MAN, and
    ''' 11 punches with a failure give ERR. A course with zero controls never enters the loop and is
    ''' CLA.
    ''' </summary>
    Private Function ControlloNormale(atleta As DatiAtleta, tempi As DatiSITempi) As SituazioneType
        Dim errore As Boolean = False
        Dim i As Short
        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
        If (percorso Is Nothing) Then
            Return SituazioneType.SituazioneNESSUNA
        End If
        For i = 0 To CShort(percorso.NumeroPunti - 1)
            If Not CheckStampaPunto(i, tempi, atleta) Then
                errore = True
                Exit For
            End If
        Next
        Dim sit As SituazioneType = SituazioneType.SituazioneCLA
        If errore Then
            'MANCA UN PUNTO OPPURE VI SONO PUNTI AGGIUNTIVI
            If tempi.NumeroPunzonatureEx < percorso.NumeroPunti Then
                sit = SituazioneType.SituazioneMAN
            Else
                sit = SituazioneType.SituazioneERR
            End If
        Else
            sit = SituazioneType.SituazioneCLA
        End If
        Return sit
    End Function

    ''' <summary>
    ''' Score check: controls may be punched in any order, and repeats count once because only a
    ''' flag is set. The result is MAN if any mandatory control lacks a punch, otherwise CLA. Points
    ''' are still summed for MAN results.
    ''' </summary>
    Private Function ControlloScore(atleta As DatiAtleta, tempi As DatiSITempi, ByRef intPunti As Int16) As SituazioneType
        Dim arrayObbligatori(100) As Boolean
        Dim errore As Boolean = False
        Dim i As Short
        Dim n As Short
        Dim lanterneObbligatoria As Boolean = True
        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
        If (percorso Is Nothing) Then
            Return SituazioneType.SituazioneNESSUNA
        End If

        'Segno le lanterne obbligatorie passate
        For i = 0 To CShort(percorso.NumeroPunti - 1)
            For n = 0 To CShort(tempi.NumeroPunzonature - 1)
                If tempi.CodicePunto(n) = percorso.SequenzaPunti(i) Then
                    arrayObbligatori(i) = True
                End If
            Next
        Next

        'Verifico se sono presenti tutte le lanterne obbligatorie
        For i = 0 To CShort(percorso.NumeroPunti - 1)
            If percorso.LanterneObbligatorie(i) And (Not arrayObbligatori(i)) Then
                lanterneObbligatoria = False
            End If
        Next

        intPunti = 0
        For i = 0 To CShort(percorso.NumeroPunti - 1)
            If arrayObbligatori(i) Then
                intPunti = intPunti + percorso.PuntiScore(i)
            End If
        Next i

        ' Each started minute past the time limit costs Penalita. Example: with a 60:00 limit and
        ' a final time of 62:10, the excess is about 2.17 minutes, rounded up to 3, so 3 ×
        ' Penalita is deducted. Finishing exactly at the limit gives 0 minutes and no penalty.
        If percorso.UtilizzoTempoLimite Then
            Dim tempo As TimeSpan = (GetFinalTime(GetTempoPartenza, atleta, tempi) - percorso.TempoLimite)

            If tempo.TotalMinutes >= 0 Then
                intPunti = intPunti - (percorso.Penalita * Math.Ceiling(tempo.TotalMinutes))
            End If

        End If
        If Not lanterneObbligatoria Then
            Return SituazioneType.SituazioneMAN
        Else
            Return SituazioneType.SituazioneCLA
        End If
    End Function

    ''' <summary>
    ''' Free-order check: every course control must appear at least once among the punches, in any
    ''' order. This check never returns ERR, only CLA, MAN, or SituazioneNESSUNA when there is no
    ''' course.
    ''' </summary>
    Private Function ControlloSeqLibera(atleta As DatiAtleta, tempi As DatiSITempi) As SituazioneType
        Dim i As Short
        Dim j As Short
        Dim flags(128) As Boolean

        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
        If (percorso Is Nothing) Then
            Return SituazioneType.SituazioneNESSUNA
        End If

        For i = 0 To 30
            flags(i) = False
        Next

        'Segno le lanterne obbligatorie passate
        For i = 0 To CShort(percorso.NumeroPunti - 1)
            ' The inner loop stops at the first matching punch because one occurrence is enough to
            ' mark the control.
            For j = 0 To CShort(tempi.NumeroPunzonature - 1)
                If tempi.CodicePunto(j) = percorso.SequenzaPunti(i) Then
                    flags(i) = True
                    Exit For
                End If
            Next
        Next

        'Verifico se sono presenti tutte le lanterne
        Dim trovato As Integer = 0
        Dim ok As Boolean = True

        For i = 0 To CShort(percorso.NumeroPunti - 1)
            If Not flags(i) Then
                ' With ValidaLanterneMancanti on, a control listed in StazioniNonFunzionanti is
                ' excused when missing and does not affect ok.
                If (ValidaLanterneMancanti) Then
                    'Non consideriamo le lanterne mancanti le lanterne non funzionanti
                    If Gara.StazioniNonFunzionanti.Contains(percorso.SequenzaPunti(i)) Then
                        Continue For
                    End If
                End If

                ok = False
                trovato += 1
            End If
        Next

        Dim sit As SituazioneType = SituazioneType.SituazioneCLA
        If (Not ok) Then
            sit = SituazioneType.SituazioneMAN
        End If
        Return sit
    End Function

    ''' <summary>
    ''' Fails only when there is no SportIdent finish time and at least one punch exists whose last
    ''' split does not have hour 11 and minutes of 58 or more. No punches, or a recorded finish,
    ''' always pass.
    ''' </summary>
    Public Function ControlloFinishOld(tempi As DatiSITempi) As Boolean
        If tempi.TempoArrivoSportIdent.TotalSeconds = 0 Then
            If tempi.NumeroPunzonatureEx > 0 Then
                Dim tempo As TimeSpan
                tempo = tempi.TempoSplitEx(tempi.NumeroPunzonatureEx - 1)
                'Come fare un IN
                If (tempo.Hours = 11 AndAlso tempo.Minutes >= 58) Then
                    'OK
                Else
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns False when there is no course or when the index lies past either the punch array or
    ''' the course array. Otherwise it relies on the per-index sequence status in tempi and does not
    ''' compare control codes itself. A missing status array counts as Ok.
    ''' </summary>
    Public Function CheckStampaPunto(indexPunto As Int16, tempi As DatiSITempi, atleta As DatiAtleta) As Boolean

        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
        If (percorso Is Nothing) Then
            Return False
        End If
        If tempi.CodicePuntoEx.Length <= indexPunto Then
            Return False
        End If
        If percorso.SequenzaPunti.Length <= indexPunto Then
            Return False
        End If

        'Verifica punzonatura
        If (tempi.StatoSequenzaEx IsNot Nothing) AndAlso tempi.StatoSequenzaEx(indexPunto) <> TypeSequenza.Ok Then
            Return False
        End If


        Return True
    End Function

    ''' <summary>
    ''' Lenient when context is missing: with no athlete, race or course it returns True. Normal and
    ''' relay races need the punch at this index to equal the course control at the same index.
    ''' Score and free-order races accept the code if it appears anywhere in the course. Example:
    ''' course 31,32,33 with punch 33 at index 0 is false for Normale but true for Score.
    ''' </summary>
    Public Function VerificaPunto(indexPunto As Int16, tempi As DatiSITempi, atleta As DatiAtleta) As Boolean
        If (atleta Is Nothing) Then
            Return True
        End If
        If (Gara Is Nothing) Then
            Return True
        End If
        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
        If (percorso Is Nothing) Then
            Return True
        End If
        If (tempi.CodicePuntoEx.Length <= indexPunto) Then
            Return False
        End If
        If (percorso.SequenzaPunti.Length <= indexPunto) Then
            Return False
        End If

        Select Case Gara.TipoGara
            Case TypeGara.Normale, TypeGara.Staffetta
                Return tempi.CodicePuntoEx(indexPunto) = percorso.SequenzaPunti(indexPunto)

            Case TypeGara.Score, TypeGara.SequenzaLibera
                Dim cp As Integer = tempi.CodicePuntoEx(indexPunto)
                For i As Integer = 0 To percorso.NumeroPunti - 1
                    If (percorso.SequenzaPunti(i) = cp) Then
                        Return True
                    End If
                Next
                Return False
        End Select

        Return True
    End Function

#End Region

#Region "Processamento Dati"

    ''' <summary>
    ''' Returns the first athlete whose primary or backup card matches, in the order
    ''' Gara.Atleti.Values enumerates.
    ''' </summary>
    Public Function FindIndexAtleta(callero As Integer) As DatiAtleta
        If (Gara Is Nothing) Then
            Return Nothing
        End If
        For Each atleta As DatiAtleta In Gara.Atleti.Values
            If atleta.CalleRo = callero OrElse atleta.CalleRo2 = callero Then
                Return atleta
            End If
        Next
        Return Nothing
    End Function

    Public Function GetAtletaFromScarico(tempi As DatiSITempi) As DatiAtleta
        If (Gara Is Nothing) Then
            Return Nothing
        End If
        Return Gara.GetAtletaFromScarico(tempi)
    End Function

    ''' <summary>
    ''' Disabled records, such as those cancelled in VisualizzaNome, are skipped, so a re-read card
    ''' finds its active download.
    ''' </summary>
    Public Function FindIndexDati(callero As Integer) As DatiSITempi
        For Each dato As DatiSITempi In FileGara.Dati
            If dato.Callero = callero AndAlso Not (dato.Disable) Then
                Return dato
            End If

        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The card start source is chosen in the order PuntoStart, Start2, Start3, then the first
    ''' punch if UsaPrimoPuntoStart is set and there are punches, then the SportIdent start, each
    ''' folded to 12 hours. The athlete's start relative to the race start is set only for
    ''' SportIdent starts, or for grid starts that have a start punch.
    ''' </summary>
    Private Sub CaricaSITempi(atleta As DatiAtleta, tempi As DatiSITempi, ByRef TempoPartenzaGara As TimeSpan)
        If atleta Is Nothing Then
            Exit Sub
        End If
        atleta.ResetPuntiSplit()

        If Gara.UsaPuntoStart Then
            atleta.TempoPartenzaSportIdent = GetFormato12(Funzioni.GetTempo(tempi, Gara.PuntoStart))
        ElseIf Gara.UsaStart2 Then
            atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoPartenza2)
        ElseIf Gara.UsaStart3 Then
            atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoPartenza3)
        ElseIf Gara.UsaPrimoPuntoStart AndAlso (tempi.NumeroPunzonature > 0) Then
            atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoSplit(0))
        Else
            atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoPartenzaSportident)
        End If

        'Carichiamo il tempo di partenza dell'atleta
        If (Gara.TipoTempoPartenza = TypePartenza.Sportident) OrElse (Gara.TipoTempoPartenza = TypePartenza.SportidentGriglia And (Not tempi.MancaStart)) Then
            Dim TempoPartenzaAtleta As TimeSpan = atleta.TempoPartenzaSportIdent
            ' A card start earlier than the race start is taken to be in the next 12-hour half.
            ' Example: race start 9:00 and a card start of 13:05 folded to 1:05 gives 13:05 − 9:00
            ' = 4:05.
            If TempoPartenzaAtleta < TempoPartenzaGara Then
                TempoPartenzaAtleta = TempoPartenzaAtleta + New TimeSpan(12, 0, 0)
            End If
            atleta.TempoPartenza = TempoPartenzaAtleta - TempoPartenzaGara
        End If

        ' Splits are copied for the punches that remain after duplicate removal, each made
        ' relative to the athlete's absolute start.
        For i As Integer = 0 To tempi.NumeroPunzonatureEx - 1
            atleta.CodicePunto(i) = tempi.CodicePunto(i)
            atleta.TempoSplit(i) = CalcolaIntermedio(tempi.TempoSplitEx(i), TempoPartenzaGara, atleta.TempoPartenza)
        Next
        atleta.NumeroPunti = tempi.NumeroPunzonatureEx
    End Sub

    ''' <summary>
    ''' Both times are folded to 12 hours, and a split that appears earlier than the start gains 12
    ''' hours. Example: race 9:00 plus athlete 0:30 gives a start of 9:30, so a split at 10:15
    ''' becomes 0:45, and a split at 13:10 (folded to 1:10) becomes 13:10 − 9:30 = 3:40.
    ''' </summary>
    Private Function CalcolaIntermedio(ByVal Tempo As TimeSpan, ByVal PartenzaGara As TimeSpan, ByRef PartenzaAtleta As TimeSpan) As TimeSpan
        Dim tempoPartenza As TimeSpan
        tempoPartenza = PartenzaGara + PartenzaAtleta
        tempoPartenza = GetFormato12(tempoPartenza)
        Tempo = GetFormato12(Tempo)
        If tempoPartenza > Tempo Then
            Tempo = Tempo + New TimeSpan(12, 0, 0)
        End If
        Return (Tempo - tempoPartenza)
    End Function

    ''' <summary>
    ''' Hours of 12 or more lose 12, for example 14:30:05 becomes 2:30:05; smaller values are
    ''' returned unchanged.
    ''' </summary>
    Private Function GetFormato12(ByRef tempo As TimeSpan) As TimeSpan
        If Not tempo.Hours < 12 Then
            Return New TimeSpan(0, tempo.Hours - 12, tempo.Minutes, tempo.Seconds, tempo.Milliseconds)
        End If
        Return tempo
    End Function

    ''' <summary>
    ''' color is an ARGB value; 0 (the default) and the other values without alpha are drawn opaque.
    ''' </summary>
    Private Sub AddLog(msg As String, Optional color As Integer = 0, Optional newLine As Boolean = True, Optional usatab As Boolean = False)
        ' The alpha byte is replaced with 255, so both Color.X.ToArgb values and the default 0
        ' work; 0 becomes opaque black.
        Dim c As Color = System.Drawing.Color.FromArgb(255, System.Drawing.Color.FromArgb(color))
        AddLog(msg, c, newLine, usatab)
    End Sub

    ''' <summary>
    ''' Moving the selection to the end of the text makes each call append with its own colour.
    ''' newLine wins over usatab, and callers pass Not LogUnaRiga and LogUnaRiga so a download's
    ''' fields go either on separate lines or tab-separated on one line.
    ''' </summary>
    Private Sub AddLog(msg As String, color As Color, Optional newLine As Boolean = True, Optional usatab As Boolean = False)
        Log.SelectionStart = Len(Log.Text)
        Log.SelectionColor = color
        If newLine Then
            msg &= vbNewLine
        ElseIf usatab Then
            msg &= vbTab
        End If

        Log.SelectedText = msg
        Log.ScrollToCaret()
    End Sub

#End Region

    Public Sub AddTrace(ByRef msg As String)

    End Sub


#End Region

End Class
