' Checks an SI-card download against the loaded race. VisualizzaNome links the download to an
' athlete, handling test cards, trial categories, name prompts and duplicate cards, and reloads
' the race file when data is missing. It then removes duplicate punches, sets the athlete's start
' offset and classifies the result through GetSituazione. GetSituazione picks ControlloNormale,
' ControlloScore or ControlloSeqLibera by race type, then applies the start and finish station
' checks. Times are compared on a 12-hour clock: GetFormato12 folds hours of 12 or more down, and
' a later time that reads earlier gets 12 hours added. Gara may be Nothing, and FileGara then
' supplies the start time and position.
Imports System.IO.Ports
Imports CancelButtonArrivi.Utils
Imports System.Net.NetworkInformation
Imports System.IO
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports System.Media
Imports QrCodeNet

Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports System.ComponentModel.BackgroundWorker


Partial Friend Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Computes the running time from the card alone. A card with no finish gives zero. A card with
    ''' no start falls back to FileGara.TempoPartenza. Both times are folded to 12 hours, and a
    ''' finish that reads earlier than the start is moved 12 hours on. Example: start 11:50:00,
    ''' finish 12:10:00 folds to 0:10:00, which is below 11:50:00, so it becomes 12:10:00 and the
    ''' result is 0:20:00.
    ''' </summary>
    Private Function GetFinalTimeSenzaGara(tempi As DatiSITempi) As TimeSpan
        Dim IntarrivoSI As TimeSpan
        Dim partenza As TimeSpan

        If tempi.MancaFinish() Then
            Return New TimeSpan(0, 0, 0)
        Else
            If tempi.MancaStart() Then
                partenza = FileGara.TempoPartenza
            Else
                partenza = tempi.TempoPartenzaSportident
            End If

            partenza = GetFormato12(partenza)
            IntarrivoSI = GetFormato12(tempi.TempoArrivoSportIdent)

            If IntarrivoSI < partenza Then
                IntarrivoSI = IntarrivoSI + New TimeSpan(12, 0, 0)
            End If

            Return IntarrivoSI - partenza
        End If
    End Function

    Private Sub UpdatePartenza(tempi As DatiSITempi, atleta As DatiAtleta, tempoPartenzaGara As TimeSpan)
        Dim PartenzaSportIdent As TimeSpan

        ' The start offset is rewritten only when an Obterex race file is in use, a race is loaded
        ' and the start type is not 0.
        If FileGara.UsaFileObterex = False Then
            Exit Sub
        End If

        If Gara Is Nothing Then
            Exit Sub
        End If

        If Gara.TipoTempoPartenza = 0 Then
            Exit Sub
        End If

        ' On a grid start with no start punch on the card, the athlete keeps the start time
        ' already on file.
        If Gara.TipoTempoPartenza = TypePartenza.SportidentGriglia AndAlso tempi.MancaStart Then
            Exit Sub
        End If

        PartenzaSportIdent = tempi.TempoPartenzaSportident

        If Not Gara Is Nothing Then
            ' A configured start station, or else the first punch, takes priority over the card's
            ' own start record.
            If Gara.UsaPuntoStart Then
                PartenzaSportIdent = Funzioni.GetTempo(tempi, Gara.PuntoStart)
            ElseIf Gara.UsaPrimoPuntoStart AndAlso tempi.NumeroPunzonature > 0 Then
                PartenzaSportIdent = tempi.TempoSplit(0)
            End If
        End If

        ' A card start earlier than the race's SportIdent start is taken as the next 12-hour half.
        ' It is rebuilt from hours, minutes and seconds with 12 added to the hours.
        If PartenzaSportIdent < Gara.TempoPartenzaSportIdent Then
            PartenzaSportIdent = New TimeSpan(PartenzaSportIdent.Hours + 12, PartenzaSportIdent.Minutes, PartenzaSportIdent.Seconds)
        End If

        If Not atleta Is Nothing Then
            ' The offset is relative to the given race start. A result of 12 hours or more is
            ' brought back by 12 hours to stay on the same 12-hour scale.
            atleta.TempoPartenza = PartenzaSportIdent - tempoPartenzaGara
            If atleta.TempoPartenza.Hours >= 12 Then
                atleta.TempoPartenza -= New TimeSpan(12, 0, 0)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the athlete for a download, updates the download and athlete records, writes the
    ''' log and notifications, and returns the classification. callero is the card number. errore is
    ''' set when no athlete is found or required data is still missing after a reload. strPosizione
    ''' receives the position text, and intPunti receives score points.
    ''' </summary>
    Function VisualizzaNome(ByRef callero As Integer _
                            , tempi As DatiSITempi _
                            , ByRef intPunti As Int16, ByRef strPosizione As String, ByRef errore As Boolean) As SituazioneType

        Dim atleta As DatiAtleta
        Dim situazione As SituazioneType
        errore = False

        ' Test cards are only logged and never matched to an athlete.
        If TestCards.Contains(callero) Then
            AddLog("CALLERO TEST", Color.DarkOliveGreen.ToArgb)
            Return SituazioneType.SituazioneNESSUNA
        End If

        If Not Gara Is Nothing Then
            ' Cards registered for a trial category open a registration form. Cancelling it
            ' disables this download, saves, and returns Annulla. Otherwise the entered data is
            ' attached to the download as Extra and saved.
            If Gara.CategorieProva.ContainsKey(callero) Then
                Dim frm As New FrmNuovaIscrizione(Gara.CategorieProva(callero))
                If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                    tempi.Disable = True
                    MnuFileSalva_Click(Nothing, Nothing)
                    Return SituazioneType.Annulla
                End If

                tempi.Extra = frm.Dati
                MnuFileSalva_Click(Nothing, Nothing)
            End If
        End If

        If Not Gara Is Nothing AndAlso Gara.RichiediNomeScarico Then
            ' When download names are required, every card is prompted, or only rental cards if
            ' RichiediNomeSoloNoleggio is set. Cancelling the search returns Annulla without
            ' disabling the download.
            If Not Gara.RichiediNomeSoloNoleggio OrElse Gara.CalleroNoleggio.Contains(tempi.Callero) Then
                Dim atletaScarico As DatiAtleta = CercaAtleta(tempi.Callero)

                If atletaScarico Is Nothing Then
                    Return SituazioneType.Annulla
                End If

                tempi.Extra = CreaDatiScarico(atletaScarico)

                MnuFileSalva_Click(Nothing, Nothing)
            End If
        Else
            ' A card used by more than one athlete needs an explicit link. An existing link is
            ' used if one is found; otherwise the user picks the athlete, and cancelling disables
            ' the download and returns Annulla.
            If CardDoppie.Contains(callero) Then
                Dim atletaDOPPIA As DatiAtleta = GetAtletaDaCalleroDoppia(tempi)
                If atletaDOPPIA Is Nothing Then
                    'Non ho l'ssociazione fra callero ed atleta
                    Dim frm As New FrmCardDoppia(Gara, tempi.Callero)
                    If frm.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        tempi.Disable = True
                        MnuFileSalva_Click(Nothing, Nothing)

                        Return SituazioneType.Annulla
                    Else
                        atletaDOPPIA = frm.Atleta
                    End If
                End If
                tempi.Extra = CreaDatiScarico(atletaDOPPIA)

                MnuFileSalva_Click(Nothing, Nothing)
            End If
        End If

        atleta = GetAtletaFromScarico(tempi)

        ' No match from the download: the race file is reloaded and the card number is searched
        ' again. If that fails and the setting allows it, the edit form is opened (with a beep)
        ' and the search is repeated once more.
        If atleta Is Nothing Then
            Me.ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
            AddLog(LM.T("Ricarica file gara."), Color.Black.ToArgb)
            atleta = FindIndexAtleta(callero)
            If atleta Is Nothing Then
                If Impostazioni.ApriModificaCallero Then
                    Beep(TipoBeep.NonTrovata)
                    Me.ModificaDato(0)
                    'Ho aperto il form di modifica dato e provo a caricarmi l'atleta
                    atleta = FindIndexAtleta(callero)
                End If
            End If
        End If
        If Not Gara Is Nothing Then
            If Gara.TipoGara = TypeGara.Staffetta AndAlso Not atleta Is Nothing Then
                ' Relay legs after the first need a start time. If it is zero, the race file is
                ' reloaded and errore is set. Exit Function then returns the default
                ' SituazioneType value, even if the reload supplied the time.
                If atleta.Frazione > 1 Then
                    If atleta.TempoPartenza.TotalSeconds = 0 Then
                        'Se manca il tempo partenza lo ricarico
                        Me.ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
                        AddLog(LM.T("Ricarica file gara."), Color.Black.ToArgb)
                        'Provo a caricarmi l'atleta
                        atleta = FindIndexAtleta(callero)
                        If Not atleta Is Nothing Then
                            If atleta.TempoPartenza.TotalSeconds = 0 Then
                                AddLog(LM.T("TEMPO PARTENZA NON PRESENTE."), Color.Red.ToArgb)
                            End If
                        End If
                        errore = True
                        Exit Function
                    End If
                End If
            End If

            If Not Gara Is Nothing AndAlso Gara.MultiPercorso Then

                If Not atleta Is Nothing Then
                    ' In multi-course races a missing course triggers a reload and, if allowed,
                    ' the course editor. The function returns with errore only if the course is
                    ' still empty. If the reload loses the athlete, the code below handles it as
                    ' not found.
                    If String.IsNullOrEmpty(atleta.Percorso) Then
                        'Se manca il percorso lo ricarico 
                        Me.ApriFileObterex(FileGara.NomeFileObterex, FileGara.Giorno)
                        AddLog(LM.T("Ricarica file gara."), Color.Black.ToArgb)
                        'Provo a caricarmi l'atleta
                        atleta = FindIndexAtleta(callero)
                        If Not atleta Is Nothing AndAlso String.IsNullOrEmpty(atleta.Percorso) AndAlso Impostazioni.ApriModificaCallero Then
                            Beep(TipoBeep.Percorso)
                            Me.ModificaPercorso(atleta, tempi)
                        End If
                        If Not atleta Is Nothing AndAlso String.IsNullOrEmpty(atleta.Percorso) Then
                            AddLog(LM.T("PERCORSO NON PRESENTE."), Color.Red.ToArgb)
                            errore = True
                            Exit Function
                        End If
                    End If
                End If
            End If
        End If

        If atleta Is Nothing Then
            AddLog(LM.T("Card non associata a nessun atleta."), Color.Red.ToArgb)
            situazione = SituazioneType.SituazioneNESSUNA
            tempi.CopiaArray()
            ' The not-found beep is skipped when the edit form is enabled, because that path has
            ' already beeped before opening it.
            If Impostazioni.NonTrovataBeep And Impostazioni.ApriModificaCallero = False Then
                Beep(TipoBeep.NonTrovata)
            End If

            If Impostazioni.NonTrovataPopup Then
                NotifyIcon.BalloonTipTitle = LM.T("CalleRo Non Trovata")
                NotifyIcon.BalloonTipText = LM.T("Si-card '{0}' non associata a nessun atleta.", callero)
                NotifyIcon.Visible = True
                NotifyIcon.ShowBalloonTip(300000)
            End If
            errore = True
        Else
            'controllo l'atleta
            EliminaPunzonatureDoppie(atleta, tempi)

            UpdatePartenza(tempi, atleta, GetTempoPartenza())

            situazione = GetSituazione(atleta, tempi, intPunti, True)


            tempi.TempoFinale = GetFinalTime(GetTempoPartenza, atleta, tempi)
            tempi.Categoria = atleta.Categoria
            If Impostazioni.NotificaNoleggioLog AndAlso atleta.Noleggi(0) Then
                AddLog(LM.T("CALLERO A NOLEGGIO"), Color.Red.ToArgb, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)
            End If
            AddLog(String.Format("{0} - {1} - {2} - {3} - {4}  ", atleta.Pettorale, atleta.GetNome(), atleta.Nazione, atleta.Societa, atleta.Categoria), 0, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)
            ' The outcome is stored on the download as the text CLA, ERR or MAN, or as an empty
            ' string for any other result. That text then drives the athlete's Situazione below.
            Select Case situazione
                Case SituazioneType.SituazioneCLA
                    tempi.Stato = "CLA"
                Case SituazioneType.SituazioneERR
                    tempi.Stato = "ERR"
                Case SituazioneType.SituazioneMAN
                    tempi.Stato = "MAN"
                Case Else
                    tempi.Stato = ""
            End Select

            'Memorizzo la situazione dell'atleta
            If Not atleta Is Nothing AndAlso Not Gara Is Nothing Then
                ' Counters move only when the athlete was still GAR or PAR. Reading a card again
                ' for an athlete who is already classified leaves the arrival and in-race counts
                ' unchanged.
                If atleta.Situazione = TypeSituazione.GAR OrElse atleta.Situazione = TypeSituazione.PAR Then
                    StatArrivati += 1
                    StatInGara -= 1

                    Me.UpdateStat()
                End If

                If tempi.Stato = "CLA" Then
                    atleta.Situazione = TypeSituazione.CLA
                ElseIf tempi.Stato = "ERR" Then
                    atleta.Situazione = TypeSituazione.ERR
                ElseIf tempi.Stato = "MAN" Then
                    atleta.Situazione = TypeSituazione.MAN
                Else
                    ' Any outcome other than CLA, ERR or MAN is stored as -1 cast to
                    ' TypeSituazione.
                    atleta.Situazione = CType(-1, TypeSituazione)
                End If

                atleta.TempoTotale = tempi.TempoFinale()
                atleta.PuntiTotali = intPunti

                ' Position text comes from the race when both the athlete and the race exist,
                ' otherwise from FileGara using the download.
                strPosizione = Gara.GetPosizioneString(atleta)
            Else
                strPosizione = FileGara.GetPositione(tempi)
            End If

            AddLog(LM.T("Tempo: {0} Pos: {1}   ", Utils.Instance.TsToString(tempi.TempoFinale, Not tempi.TempoFinale.Milliseconds = 0), strPosizione), 0, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)
            Select Case situazione
                Case SituazioneType.SituazioneCLA
                    AddLog(LM.T("Situazione: CL - Classificato"), Color.FromArgb(14, 127, 0).ToArgb)
                Case SituazioneType.SituazioneERR
                    AddLog(LM.T("Situazione: PE - Punzonatura Errata") + GetStringaErrore(tempi), Color.FromArgb(0, 106, 255).ToArgb)
                Case SituazioneType.SituazioneMAN
                    AddLog(LM.T("Situazione: PM - Punzonatura Mancante") + GetStringaErrore(tempi), Color.FromArgb(0, 106, 255).ToArgb)
            End Select

            If Impostazioni.NotificaNoleggioPopup AndAlso atleta.Noleggi(0) Then
                NotifyIcon.BalloonTipTitle = LM.T("Noleggio")
                NotifyIcon.BalloonTipText = LM.T("Si-card '{0}' da ritirare.", atleta.CalleRo)
                NotifyIcon.Visible = True
                NotifyIcon.ShowBalloonTip(300000)
            End If

            ' For a rental card the beep always sounds. The balloon tip and the message box each
            ' depend on their own setting.
            If atleta.Noleggi(0) Then
                Beep(TipoBeep.Noleggio)
            End If

            If Impostazioni.NotificaNoleggioMsgBox AndAlso atleta.Noleggi(0) Then
                MessageBox.Show(LM.T("Si-card '{0}' da ritirare.", atleta.CalleRo), LM.T("Noleggio"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

        Return situazione
    End Function



    ''' <summary>
    ''' Classifies a download for the given athlete according to the race type, then lets the
    ''' SportIdent start and finish checks override the result with MAN. Score races also write the
    ''' points to tempi.Punti and, when showlog is True, to the log. Relay races additionally record
    ''' the relay times from the card's finish.
    ''' </summary>
    Public Function GetSituazione(atleta As DatiAtleta _
                         , tempi As DatiSITempi _
                         , ByRef intPunti As Int16 _
                         , showlog As Boolean) As SituazioneType

        Dim situazione As SituazioneType = SituazioneType.SituazioneNESSUNA

        Select Case Gara.TipoGara
            Case TypeGara.Normale
                situazione = ControlloNormale(atleta, tempi)
            Case TypeGara.Score
                tempi.CopiaArray()
                situazione = ControlloScore(atleta, tempi, intPunti)
                tempi.Punti = intPunti
                If showlog = True Then
                    AddLog(" " + LM.T("Punti:") + " " + Str(intPunti) + " ", 0, False, Impostazioni.LogUnaRiga)
                End If
            Case TypeGara.SequenzaLibera
                tempi.CopiaArray()
                situazione = ControlloSeqLibera(atleta, tempi)
            Case TypeGara.Staffetta
                situazione = ControlloNormale(atleta, tempi)
                ImpostaTempiStaffetta(atleta, tempi.TempoArrivoSportIdent)
        End Select

        ' With a SportIdent finish, a missing finish punch (or an invalid punch at the configured
        ' finish station) makes the result MAN, whatever the course check returned.
        If Gara.TipoTempoFine = TypeTempoFine.SportIdent Then
            If Gara.UsaPuntoFinish Then
                If Not Funzioni.PuntoValido(tempi, Gara.PuntoFinish) Then
                    situazione = SituazioneType.SituazioneMAN
                End If

            ElseIf tempi.MancaFinish Then
                situazione = SituazioneType.SituazioneMAN
            End If
        End If

        ' The start check works the same way, but only for TypePartenza.Sportident and not for
        ' grid starts.
        If Gara.TipoTempoPartenza = TypePartenza.Sportident Then
            If Gara.UsaPuntoStart Then
                If Not Funzioni.PuntoValido(tempi, Gara.PuntoStart) Then
                    situazione = SituazioneType.SituazioneMAN
                End If
            ElseIf tempi.MancaStart Then
                situazione = SituazioneType.SituazioneMAN
            End If
        End If

        Return situazione
    End Function

    ''' <summary>
    ''' Without a race, only CopiaArray is called on the download. With a race, duplicate removal
    ''' gets the athlete's course and the race type, plus the list of non-working stations when
    ''' ValidaLanterneMancanti is set.
    ''' </summary>
    Public Sub EliminaPunzonatureDoppie(atleta As DatiAtleta, tempi As DatiSITempi)
        If Not Gara Is Nothing Then
            If ValidaLanterneMancanti Then
                tempi.EliminaPunzunatureDoppie(Gara.GetPercorso(atleta), Gara.TipoGara, Gara.StazioniNonFunzionanti)
            Else
                tempi.EliminaPunzunatureDoppie(Gara.GetPercorso(atleta), Gara.TipoGara)
            End If
        Else
            tempi.CopiaArray()
        End If
    End Sub

    ''' <summary>
    ''' Compares punches position by position with the course and stops at the first mismatch. A
    ''' mismatch with fewer punches than course points gives MAN, otherwise ERR. Example: course
    ''' 31,32,33 with punches 31,33 fails at position 1, and 2 &lt; 3 gives MAN. Punches 31,34,33
    ''' fail at position 1 with 3 punches, giving ERR.
    ''' </summary>
    Private Function ControlloNormale(atleta As DatiAtleta, tempi As DatiSITempi) As SituazioneType
        Dim punzonaturamancante As Boolean = False
        Dim index As Int16
        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)

        If percorso Is Nothing Then
            Return SituazioneType.SituazioneNESSUNA
        End If

        For index = 0 To percorso.NumeroPunti - 1
            If CheckStampaPunto(index, tempi, atleta) = False Then
                punzonaturamancante = True
                Exit For
            End If
        Next

        Dim situza As SituazioneType

        If punzonaturamancante Then
            If tempi.NumeroPunzonatureEx < percorso.NumeroPunti Then
                situza = SituazioneType.SituazioneMAN
            Else
                situza = SituazioneType.SituazioneERR
            End If
        Else
            situza = SituazioneType.SituazioneCLA
        End If
        Return situza
    End Function

    Private Function ControlloScore(atleta As DatiAtleta _
                               , tempi As DatiSITempi _
                               , ByRef intPunti As Int16) As SituazioneType

        ' Marks which course positions were punched anywhere on the card, in any order. The array
        ' holds positions 0 to 100.
        Dim puntimancanti As Boolean() = New Boolean(100) {}
        Dim punzonaturamancante As Boolean = False
        Dim indexPercorso As Int16
        Dim indexPunti As Int16

        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)

        If percorso Is Nothing Then
            Return SituazioneType.SituazioneNESSUNA
        End If

        For indexPercorso = 0 To percorso.NumeroPunti - 1
            For indexPunti = 0 To tempi.NumeroPunzonature - 1
                If tempi.CodicePunto(indexPunti) = percorso.SequenzaPunti(indexPercorso) Then
                    puntimancanti(indexPercorso) = True
                End If
            Next
        Next

        For indexPercorso = 0 To percorso.NumeroPunti - 1
            ' Any mandatory control left unpunched makes the result MAN; points are still
            ' computed.
            If percorso.LanterneObbligatorie(indexPercorso) And puntimancanti(indexPercorso) = False Then
                punzonaturamancante = True
            End If
        Next

        '/*------ CALCOLO IL PUNTEGGIO PER LO SCORE ------*/
        intPunti = 0
        For indexPercorso = 0 To percorso.NumeroPunti - 1
            If puntimancanti(indexPercorso) Then
                intPunti = intPunti + percorso.PuntiScore(indexPercorso)
            End If
        Next

        ' Over the time limit, each started minute costs Penalita points. Example: limit 60:00 and
        ' final time 62:30 gives a delta of 2.5 minutes, rounded up to 3, so 3 × Penalita is
        ' subtracted. Exactly on the limit subtracts nothing.
        If percorso.UtilizzoTempoLimite Then
            '/*------ VERIFICO SE HO SFORATO ------*/
            Dim deltaTempo As TimeSpan = GetFinalTime(GetTempoPartenza(), atleta, tempi) - percorso.TempoLimite
            If deltaTempo.TotalMinutes >= 0 Then
                intPunti = intPunti - percorso.Penalita * (Math.Ceiling(deltaTempo.TotalMinutes))
            End If
        End If

        Dim situza As SituazioneType

        If punzonaturamancante Then
            '/*------ CASSO SCORE ------*/
            situza = SituazioneType.SituazioneMAN
        Else
            '/*------ NON CASSO SCORE ------*/
            situza = SituazioneType.SituazioneCLA
        End If

        Return situza
    End Function

    Private Function ControlloSeqLibera(atleta As DatiAtleta _
                               , tempi As DatiSITempi) As SituazioneType

        ' Each course position becomes True once any punch on the card matches its control code,
        ' in any order.
        Dim puntimancanti(128) As Boolean 'SO QUANTI PUNTI MANCANO PER LA GARA CORRENTE
        Dim index As Int16
        Dim indexPercorso As Int16
        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)

        If percorso Is Nothing Then
            Return SituazioneType.SituazioneNESSUNA
        End If
        Dim totale As Integer
        For index = 0 To 30
            puntimancanti(index) = False
        Next

        For indexPercorso = 0 To percorso.NumeroPunti - 1
            For index = 0 To tempi.NumeroPunzonature - 1
                If tempi.CodicePunto(index) = percorso.SequenzaPunti(indexPercorso) Then
                    puntimancanti(indexPercorso) = True
                    Exit For
                End If
            Next
        Next

        '      '*----- CONTROLLO SEQUENZA LIBERA----- *'

        totale = 0
        ' The flag starts True and is cleared by any course position without a matching punch.
        ' With ValidaLanterneMancanti, positions at non-working stations are skipped. A cleared
        ' flag gives MAN, otherwise CLA.
        Dim punzonaturamancante As Boolean = True
        For index = 0 To percorso.NumeroPunti - 1
            If puntimancanti(index) = False Then
                If ValidaLanterneMancanti Then
                    If Gara.StazioniNonFunzionanti.Contains(percorso.SequenzaPunti(index)) Then
                        Continue For
                    End If
                End If
                punzonaturamancante = False
                totale += 1
            End If
        Next

        Dim situza As SituazioneType = SituazioneType.SituazioneCLA

        If punzonaturamancante = False Then
            situza = SituazioneType.SituazioneMAN
        End If

        Return situza
    End Function

    ''' <summary>
    ''' Returns False only when the card has no finish time, has punches, and its last punch is not
    ''' at 11:58 or later in hour 11. Example: a last punch at 11:59:10 returns True.
    ''' </summary>
    Public Function ControlloFinishOld(tempi As DatiSITempi) As Boolean
        If tempi.TempoArrivoSportIdent.TotalSeconds = 0 AndAlso tempi.NumeroPunzonatureEx > 0 Then
            Dim lasttime As TimeSpan = tempi.TempoSplitEx(tempi.NumeroPunzonatureEx - 1)
            If lasttime.Hours = 11 AndAlso lasttime.Minutes >= 58 Then
                Return True
            End If
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Positional check: the punch at indexPunto must carry the course's code at the same index. No
    ''' course, or an index past either array, gives False.
    ''' </summary>
    Public Function CheckStampaPunto(indexPunto As Int16, tempi As DatiSITempi, atleta As DatiAtleta) As Boolean
        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
        If percorso Is Nothing Then
            Return False
        End If

        If tempi.CodicePuntoEx.Length <= indexPunto Then
            Return False
        End If

        If percorso.SequenzaPunti.Length <= indexPunto Then
            Return False
        End If

        If tempi.CodicePuntoEx(indexPunto) = percorso.SequenzaPunti(indexPunto) Then
            Return True
        End If

        Return False
    End Function

    ''' <summary>
    ''' Returns True when there is no athlete, race or course to check against, or when the race
    ''' type is not handled below. Normal and relay races need the code at the same position. Score
    ''' and free-order races accept the code if it appears anywhere in the course.
    ''' </summary>
    Public Function VerificaPunto(indexPunto As Int16, tempi As DatiSITempi, atleta As DatiAtleta) As Boolean
        If atleta Is Nothing Then Return True
        If Gara Is Nothing Then Return True
        Dim percorso As DatiPercorso = Gara.GetPercorso(atleta)
        If percorso Is Nothing Then
            Return True
        End If

        If tempi.CodicePuntoEx.Length <= indexPunto Then
            Return False
        End If

        If percorso.SequenzaPunti.Length <= indexPunto Then
            Return False
        End If

        Select Case Gara.TipoGara
            Case TypeGara.Normale, TypeGara.Staffetta
                If tempi.CodicePuntoEx(indexPunto) = percorso.SequenzaPunti(indexPunto) Then
                    Return True
                End If

                Return False
            Case TypeGara.SequenzaLibera, TypeGara.Score
                Dim codice As Integer = tempi.CodicePuntoEx(indexPunto)
                Dim i As Integer

                For i = 0 To percorso.NumeroPunti - 1
                    If percorso.SequenzaPunti(i) = codice Then
                        Return True
                    End If
                Next

                Return False
        End Select

        Return True
    End Function

    ''' <summary>
    ''' Linear scan of the race's athletes; the first athlete with this card number wins. Returns
    ''' Nothing without a race.
    ''' </summary>
    Function FindIndexAtleta(callero As Integer) As DatiAtleta
        If Gara Is Nothing Then Return Nothing
        For Each atleta In Gara.Atleti.Values
            If atleta.CalleRo = callero Then
                Return atleta
            End If
        Next

        Return Nothing
    End Function

    Function GetAtletaFromScarico(tempi As DatiSITempi) As DatiAtleta
        If Gara Is Nothing Then
            Return Nothing
        Else
            Return Gara.GetAtletaFromScarico(tempi)
        End If


    End Function

    ''' <summary>
    ''' Returns the first download for this card that is not disabled, scanning FileGara.Dati in
    ''' order.
    ''' </summary>
    Function FindIndexDati(callero As Integer) As DatiSITempi

        For Each tempi In FileGara.Dati
            If tempi.Callero = callero AndAlso tempi.Disable = False Then
                Return tempi
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Fills the athlete's split data from a download. It resets the splits and picks the
    ''' SportIdent start (configured station, first punch, or card start). It computes the start
    ''' offset from the race start, then converts each split to a time relative to that start.
    ''' </summary>
    Private Sub CaricaSITempi(atleta As DatiAtleta, tempi As DatiSITempi, ByRef TempoPartenzaGara As TimeSpan)
        If atleta Is Nothing Then
            Exit Sub
        End If

        atleta.ResetPuntiSplit()

        If Gara.UsaPuntoStart Then
            atleta.TempoPartenzaSportIdent = GetFormato12(Funzioni.GetTempo(tempi, Gara.PuntoStart))
        ElseIf Gara.UsaPrimoPuntoStart AndAlso tempi.NumeroPunzonature > 0 Then
            atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoSplit(0))
        Else
            atleta.TempoPartenzaSportIdent = GetFormato12(tempi.TempoPartenzaSportident)
        End If

        ' And binds tighter than OrElse, so the offset is set for any Sportident start, but for a
        ' grid start only when the card has a start punch.
        If Gara.TipoTempoPartenza = TypePartenza.Sportident OrElse Gara.TipoTempoPartenza = TypePartenza.SportidentGriglia And Not tempi.MancaStart Then
            Dim partenza As TimeSpan = atleta.TempoPartenzaSportIdent

            If partenza < TempoPartenzaGara Then
                partenza = partenza + New TimeSpan(12, 0, 0)
            End If

            atleta.TempoPartenza = partenza - TempoPartenzaGara
        End If

        Dim index As Integer
        ' The loop count comes from NumeroPunzonatureEx. Each step copies CodicePunto(index) and
        ' converts TempoSplitEx(index) through CalcolaIntermedio.
        For index = 0 To tempi.NumeroPunzonatureEx - 1
            atleta.CodicePunto(index) = tempi.CodicePunto(index)
            atleta.TempoSplit(index) = CalcolaIntermedio(tempi.TempoSplitEx(index), TempoPartenzaGara, atleta.TempoPartenza)
        Next

        atleta.NumeroPunti = tempi.NumeroPunzonatureEx
    End Sub

    ''' <summary>
    ''' Split relative to the athlete's own start, which is the race start plus the athlete's
    ''' offset, both folded to 12 hours. Example: race 10:00, offset 0:05 and split 10:12 give 0:07.
    ''' With a start sum of 11:58 and a split of 12:03, the split folds to 0:03, gets 12 hours
    ''' added, and the result is 0:05.
    ''' </summary>
    Private Function CalcolaIntermedio(Tempo As TimeSpan, PartenzaGara As TimeSpan, ByRef PartenzaAtleta As TimeSpan) As TimeSpan
        Dim sommaPartenze As TimeSpan
        sommaPartenze = PartenzaGara + PartenzaAtleta

        sommaPartenze = GetFormato12(sommaPartenze)
        Tempo = GetFormato12(Tempo)

        If sommaPartenze > Tempo Then
            Tempo += New TimeSpan(12, 0, 0)
        End If

        Return Tempo - sommaPartenze
    End Function

    ''' <summary>
    ''' Folds times of 12 hours or more by subtracting 12 hours, keeping minutes, seconds and
    ''' milliseconds. The day part is not carried over. Example: 13:05:30 becomes 1:05:30.
    ''' </summary>
    Private Function GetFormato12(ByRef tempo As TimeSpan) As TimeSpan
        If tempo.Hours >= 12 Then
            Return New TimeSpan(0, tempo.Hours - 12, tempo.Minutes, tempo.Seconds, tempo.Milliseconds)
        End If

        Return tempo
    End Function

    ''' <summary>
    ''' Integer-colour overload of AddLog: the ARGB value is turned into a Color and forwarded with
    ''' the same newline and tab flags, so the default 0 becomes Color.FromArgb(0).
    ''' </summary>
    Private Sub AddLog(msg As String, Optional color As Integer = 0, Optional newline As Boolean = True, Optional usatab As Boolean = False)
        AddLog(msg, System.Drawing.Color.FromArgb(color), newline, usatab)
    End Sub

End Class
