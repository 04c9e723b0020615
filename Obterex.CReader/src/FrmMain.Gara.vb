' Handles each read card for the main form and opens the race file it is checked against.
' AnalizzaCard shows the result against the opened race, or computes a time without one, then logs
' it, prints it, sends it to the web server and Sirap, and triggers periodic reloads. The opening
' path loads the project and the race day, keeps a temporary recovery copy, reapplies pending
' edits and stored times, and collects card numbers shared by several athletes. The downloaded
' web-server file and the recovery copy are shared state that later failures fall back on. The
' start-time and final-time helpers handle punches that pass a 12-hour boundary.
Imports System.ComponentModel
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Gma.QrCodeNet
Imports System.Drawing.Printing

Partial Friend Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Returns False only when the displayed situation is Annulla, which skips autolog, printing,
    ''' web/Sirap upload, training checks and sync; any other outcome, including an exception in the
    ''' display or print step (only logged), returns True. Upload and sync still run after such an
    ''' exception.
    ''' </summary>
    Private Function AnalizzaCard(tempi As DatiSITempi) As Boolean
        Dim cardNumber As Integer = tempi.Callero

        Try

            Dim Situazione As SituazioneType = Nothing
            Dim Posizione As Short = 0
            Dim StrPosizione As String = ""
            Dim blnDisableWebSirap As Boolean = False


            Dim dataCorr As Date = Date.Now
            Dim testodata As String = $"[{dataCorr.ToLongTimeString}] "
            ' With a race file the result is matched and shown through VisualizzaNome, which also
            ' fills the position and whether the card counts as a CalleRo NT. Otherwise the final
            ' time comes only from the card's own start and finish punches.
            If FileGara.UsaFileObterex Then

                AddLog(testodata & Str(cardNumber), 0, Not Impostazioni.LogUnaRiga, Impostazioni.LogUnaRiga)

                Situazione = VisualizzaNome(cardNumber, tempi, Posizione, StrPosizione, blnDisableWebSirap)
            Else

                AddLog(testodata & Str(cardNumber), 0, True, False)

                ' The punch arrays are copied before the final time is computed from them.
                tempi.CopiaArray()

                tempi.TempoFinale = GetFinalTimeSenzaGara(tempi)

                Situazione = SituazioneType.SituazioneNESSUNA
            End If

            If Situazione = SituazioneType.Annulla Then
                Return False
            End If

            If Impostazioni.AutoLog Then
                SalvaLog(Impostazioni.UltimoFile)
            End If

            If FileGara.UsaStampante Then

                Try
                    ' A CalleRo NT result with NonStampareCalleRoNT is not printed unless
                    ' StampaLoStesso forces one print.
                    If blnDisableWebSirap AndAlso Impostazioni.NonStampareCalleRoNT AndAlso Not StampaLoStesso Then
                        'do not print
                    Else
                        StampaTempi(cardNumber, tempi, Situazione, Posizione, StrPosizione)
                        StampaLoStesso = False
                    End If
                Catch ex As Exception
                    AddLog(LM.T("Errore Stampa"), Color.Red.ToArgb, True, False)
                End Try
            End If


        Catch ex As Exception
            AddLog(LM.T("Errore stampa dati card: ") & Str(cardNumber), Color.Red.ToArgb, True, False)
            AddLog(ex.Message, Color.Red.ToArgb, True, False)

        End Try

        ' Cards listed in TestCards are never sent to the web server or to Sirap.
        If Impostazioni.AbilitaWebServer AndAlso Costanti.IsUltimate AndAlso Not TestCards.Contains(cardNumber) Then
            Try
                ' {"idgara":"00001","callero":"123456","finishtime":"","positionmile":"","position":"15"}
                WebResults.AddTime(tempi)
            Catch ex As Exception
                AddLog(LM.T("Errore WebServer: "), Color.Red.ToArgb, True, False)
                AddLog(ex.Message, Color.Red.ToArgb, True, False)
            End Try
        End If

        If Impostazioni.AbilitaSirap AndAlso Costanti.IsUltimate AndAlso Not TestCards.Contains(cardNumber) Then
            Try
                ' Sirap is created on first use, with the 24-hour start time taken at that moment,
                ' and the error handler is attached only once. Later settings changes do not
                ' rebuild it.
                If Sirap Is Nothing Then
                    Sirap = New Net.Sirap(Impostazioni.SirapIndirizzo, Impostazioni.SirapPorta, 3, Impostazioni.SirapVersione, Impostazioni.BloccaInvioDatiServer, GetTempoPartenza24)
                    AddHandler Sirap.ErrorServer, AddressOf ErrorSirap
                End If

                Sirap.AddTime(tempi)
            Catch ex As Exception
                AddLog(LM.T("Errore WebServer: "), Color.Red.ToArgb, True, False)
                AddLog(ex.Message, Color.Red.ToArgb, True, False)
            End Try
        End If

        If FileGara.Allenamento AndAlso FileSymbols IsNot Nothing Then
            CheckAllenamento(tempi)
        End If

        ' In Scarico mode the race file is reloaded every SincScarico reads. For example, with
        ' SincScarico = 5 the fifth card triggers RicaricaFileGara. In Tempo mode the reload
        ' happens on the first read at least SincTempo minutes after the last open.
        If Impostazioni.Sincronizzazione = ModSincronizzazione.Scarico Then
            ' ApriFileObterexEx sets this counter back to 0 and resets SincLastDate.
            SincScarichi += 1
            If SincScarichi >= Impostazioni.SincScarico Then
                RicaricaFileGara()
            End If
        ElseIf Impostazioni.Sincronizzazione = ModSincronizzazione.Tempo Then
            If (Date.Now - SincLastDate).TotalMinutes >= Impostazioni.SincTempo Then
                RicaricaFileGara()
            End If
        End If


        Return True
    End Function
    ''' <summary>
    ''' Disables only the first enabled stored time for this card, so that the new read replaces it.
    ''' It does nothing when the card is a known double card, either in the race categories or in
    ''' CardDoppie.
    ''' </summary>
    Private Sub DisabilitaTempoVecchio(lngCardNumber As Integer)
        'Disabilito eventuale CalleRo con lo stesso numero se esiste (se non è stata letta una doppia card)
        If Gara IsNot Nothing Then
            If Gara.CategorieProva.ContainsKey(lngCardNumber) Then
                'se si tratta di una doppia card allora non devo disabilitarla
                Exit Sub
            End If
        End If
        If CardDoppie.Contains(lngCardNumber) Then
            Exit Sub
        End If
        'disabilita i tempi trovati
        For Each tempo As DatiSITempi In FileGara.Dati
            If tempo.Callero = lngCardNumber And Not tempo.Disable Then
                tempo.Disable = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Disables the first enabled stored time for the card, then returns a new empty entry. The
    ''' entry is added to FileGara.Dati and counted in indexDati only for cards not in TestCards, so
    ''' test reads are never stored.
    ''' </summary>
    Private Function GetDatiSITempi(cardNumber As Integer) As DatiSITempi
        Dim atleta As DatiSITempi = Nothing

        'disabilita i tempi trovati
        For Each tempo As DatiSITempi In FileGara.Dati
            If tempo.Callero = cardNumber And Not tempo.Disable Then
                tempo.Disable = True
                Exit For
            End If
        Next

        If atleta Is Nothing Then
            atleta = New DatiSITempi
            If Not TestCards.Contains(cardNumber) Then
                FileGara.Dati.Add(atleta)
                indexDati += 1
            End If
        End If

        Return atleta
    End Function

    ''' <summary>
    ''' When the race comes from the web server, the given path is replaced by the downloaded file.
    ''' A failed download with no earlier copy makes the open fail.
    ''' </summary>
    Public Function ApriFileObterex(StrPercorso As String, giorno As Integer) As Boolean
        If FileGara.UsaWebServer Then
            StrPercorso = ApriWebServer()
            If String.IsNullOrEmpty(StrPercorso) Then
                Return False
            End If
        End If
        Return ApriFileObterexEx(StrPercorso, giorno)
    End Function
    ''' <summary>
    ''' On a load error it reopens the recovery copy of the last file that opened successfully. In
    ''' that case it still returns True, and only a missing or unreadable recovery copy returns
    ''' False. Sync counters are reset on every successful return.
    ''' </summary>
    Public Function ApriFileObterexEx(StrPercorso As String, giorno As Integer) As Boolean
        Try
            MyEngine.Instance.ApriProgetto(StrPercorso)

            If MyEngine.Instance.Progetto.Tipo = TypeProgetto.MultiDays Then
                ApriGaraGiorno(giorno)
            End If

            ' The recovery copy is refreshed only after the new file has loaded, so the fallback
            ' always points to the last file that worked.
            CreaFileRecupero(StrPercorso)

        Catch ex As Exception
            Dim errore = LM.T("Errore apertura gara: ") & ex.Message
            AddLog(errore, Color.Red, True, False)
            MessageBox.Show(errore, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)

            Try
                If IO.File.Exists(UltimoFileAperto) Then
                    MyEngine.Instance.ApriProgetto(UltimoFileAperto)
                    If MyEngine.Instance.Progetto.Tipo = Engine.Enums.TypeProgetto.MultiDays Then
                        ApriGaraGiorno(giorno)
                    End If
                    AddLog(LM.T("ATTENZIONE: Viene riaperto l'ultimo file usato, verificare il file gara impostato"), Color.DarkOrange, True, False)
                Else
                    Return False
                End If

            Catch
                Return False
            End Try
        End Try

        ' Pending edits are applied before the stored times are replayed, and the double cards are
        ' rebuilt last. Errors in these steps are ignored so that the opened race stays usable.
        Try
            ApplicaModifiche()

            RicaricaTempiNellaGara()

            CaricaCalleRoDoppie()
        Catch

        End Try
        If Gara IsNot Nothing Then
            Gara.GetStatistiche(StatTotali, StatInGara, StatLiberi)
            UpdateStat()
        End If

        SincLastDate = Date.Now
        SincScarichi = 0

        Return True

    End Function

    ''' <summary>
    ''' Replaces FileSymbols before loading, so after a failed load the field holds a new, unloaded
    ''' instance.
    ''' </summary>
    Public Function ApriFileSymbols(StrPercorso As String) As Boolean
        Try
            FileSymbols = New FileSymbols()
            FileSymbols.ApriFile(StrPercorso)
        Catch ex As Exception
            Dim errore = LM.T("Errore apertura file '{0}'", IO.Path.GetFileName(StrPercorso))
            AddLog(errore, Color.Red, True, False)
            MessageBox.Show(errore, LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Adds a CalleRo number to CardDoppie when it is met a second time among the athletes; 0 means
    ''' no card. Outside the Ultimate edition the list is left empty, so no card is treated as a
    ''' double.
    ''' </summary>
    Private Sub CaricaCalleRoDoppie()
        Dim Numeri As New List(Of Integer)
        CardDoppie.Clear()
        If Not Costanti.IsUltimate Then Exit Sub
        For Each Atleta In Gara.Atleti.Values
            If Atleta.CalleRo = 0 Then
                'nessuna callero assegnata
            ElseIf Numeri.Contains(Atleta.CalleRo) Then
                CardDoppie.Add(Atleta.CalleRo)
            Else
                Numeri.Add(Atleta.CalleRo)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Deletes the previous recovery copy, then copies the opened file to a new temp file. Failures
    ''' in either step are ignored, and a failed copy leaves UltimoFileAperto naming an empty temp
    ''' file.
    ''' </summary>
    Private Sub CreaFileRecupero(percorsoFile As String)
        Try
            If IO.File.Exists(UltimoFileAperto) Then IO.File.Delete(UltimoFileAperto)
        Catch ex As Exception

        End Try

        Try
            UltimoFileAperto = IO.Path.GetTempFileName
            IO.File.Copy(percorsoFile, UltimoFileAperto, True)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Downloads gara.og4 from the configured server while a wait form is shown; DoEvents lets that
    ''' form paint before the blocking download. On success the previous ServerFile is deleted and
    ''' replaced. On failure the partial file is deleted, and the previous ServerFile is returned if
    ''' it still exists, otherwise Nothing.
    ''' </summary>
    Private Function ApriWebServer() As String
        Dim fdlg As New frmWait
        fdlg.Show()
        Application.DoEvents()

        Dim fileTemp = IO.Path.GetTempFileName
        Try

            Dim IndirizzoServer = Funzioni.CheckWebServerAddress(Impostazioni.WebServer)
            Dim StrFile As String = String.Format("{0}/gara.og4", IndirizzoServer)

            Dim wc As New System.Net.WebClient
            wc.DownloadFile(New Uri(StrFile), fileTemp)

            fdlg.Close()

            If IO.File.Exists(ServerFile) Then
                Try
                    IO.File.Delete(ServerFile)
                Catch ex As Exception
                End Try
            End If
            ServerFile = fileTemp

        Catch ex As Exception
            fdlg.Close()
            Try
                IO.File.Delete(fileTemp)
            Catch
            End Try

            AddLog(LM.T("Errore Apertura file WebServer: ") & ex.Message, Color.Red, True, False)

            If IO.File.Exists(ServerFile) Then
                AddLog(LM.T("ATTENZIONE: Viene riaperto l'ultimo file scaricato disponibile"), Color.DarkOrange, True, False)
                Return ServerFile
            Else
                Return Nothing
            End If

        End Try

        Return fileTemp
    End Function

    ''' <summary>
    ''' Starts the same download without blocking. The result is handled in
    ''' DownloadWebServerCompleted, and TempFileWebServer must keep the target path until then.
    ''' </summary>
    Private Sub ApriWebServerAsync()

        Try

            Dim IndirizzoServer = Funzioni.CheckWebServerAddress(Impostazioni.WebServer)

            Dim StrFile As String = String.Format("{0}/gara.og4", IndirizzoServer)

            Dim wc As New System.Net.WebClient
            AddHandler wc.DownloadFileCompleted, AddressOf DownloadWebServerCompleted
            TempFileWebServer = IO.Path.GetTempFileName
            wc.DownloadFileAsync(New Uri(StrFile), TempFileWebServer)

        Catch ex As Exception
            AddLog(LM.T("Errore Apertura file WebServer: ") & ex.Message, Color.Red, True, False)
        End Try

    End Sub

    ''' <summary>
    ''' On error it falls back to the previous ServerFile and, when there is none, gives up without
    ''' reopening. On success it deletes the old ServerFile. Either way the race is then reopened
    ''' from the chosen file for the current day.
    ''' </summary>
    Private Sub DownloadWebServerCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        If e.Error IsNot Nothing Then
            Try
                IO.File.Delete(TempFileWebServer)
            Catch
            End Try
            AddLog(LM.T("Errore Apertura file WebServer: ") & e.Error.Message, Color.Red, True, False)

            If IO.File.Exists(ServerFile) Then
                AddLog(LM.T("ATTENZIONE: Viene riaperto l'ultimo file scaricato disponibile"), Color.DarkOrange, True, False)
                TempFileWebServer = ServerFile
            Else
                Exit Sub
            End If

        Else
            If IO.File.Exists(ServerFile) Then
                Try
                    IO.File.Delete(ServerFile)
                Catch ex As Exception

                End Try
            End If

        End If
        ServerFile = TempFileWebServer

        If ApriFileObterexEx(TempFileWebServer, FileGara.Giorno) Then
            AddLog(LM.T("Ricarica file gara."), Color.Black.ToArgb, True, False)
        End If

    End Sub

    ''' <summary>
    ''' giorno is 1-based. For example, with 3 days giorno 2 opens Gare(1), while giorno 4 becomes
    ''' index 3, which is not below the count of 3, and throws "Gara 4". Only the upper bound is
    ''' checked here.
    ''' </summary>
    Private Sub ApriGaraGiorno(giorno As Integer)
        Dim prog = MyEngine.Instance.Progetto
        giorno -= 1
        If giorno >= prog.Gare.Count Then
            Throw New Exception(LM.T("Gara {0} non presente.", giorno + 1))
        End If

        Dim garaHeader = prog.Gare(giorno)
        MyEngine.Instance.Progetto.ApriGara(garaHeader)

    End Sub

    ''' <summary>
    ''' Uses the lowest version recorded for any StatoModifiche key ending with the current file
    ''' name, or 0 when none matches. For example, keys ending in gara.og4 with versions 5 and 3
    ''' give 3, so edits after version 3 are applied.
    ''' </summary>
    Private Sub ApplicaModifiche()
        If Gara Is Nothing Then Exit Sub
        If FileGara Is Nothing Then Exit Sub
        Dim nomeFile = IO.Path.GetFileName(FileGara.NomeFile)
        If String.IsNullOrEmpty(nomeFile) Then Exit Sub

        Dim VersioneFile As Integer = Integer.MaxValue
        For Each chiave In Gara.StatoModifiche.Keys
            If chiave.EndsWith(nomeFile) Then
                VersioneFile = Math.Min(Gara.StatoModifiche(chiave), VersioneFile)
            End If
        Next
        If VersioneFile = Integer.MaxValue Then VersioneFile = 0

        Gara.ApplicaModifiche(FileGara.Modifiche, VersioneFile)
    End Sub

    ''' <summary>
    ''' Replays each enabled stored time onto the first athlete with the same card. Only athletes
    ''' still in PAR or GAR are updated; any other Stato text maps to GAR. Because PAR/GAR athletes
    ''' stay updatable, a later GAR time overrides an earlier one.
    ''' </summary>
    Private Sub RicaricaTempiNellaGara()
        If Gara Is Nothing Then Exit Sub
        If FileGara Is Nothing Then Exit Sub

        For Each Tempo In FileGara.Dati
            If Tempo.Disable Then Continue For
            For Each Atleta In Gara.Atleti.Values
                If Atleta.CalleRo = Tempo.Callero Then
                    If Atleta.Situazione = TypeSituazione.PAR OrElse Atleta.Situazione = TypeSituazione.GAR Then
                        Select Case Tempo.Stato
                            Case "CLA"
                                Atleta.Situazione = TypeSituazione.CLA
                            Case "ERR"
                                Atleta.Situazione = TypeSituazione.ERR
                            Case "MAN"
                                Atleta.Situazione = TypeSituazione.MAN
                            Case Else
                                Atleta.Situazione = TypeSituazione.GAR
                        End Select
                        Atleta.TempoTotale = Tempo.TempoFinale
                        Atleta.PuntiTotali = Tempo.Punti
                    End If
                    Exit For
                End If
            Next
        Next

    End Sub

    ''' <summary>
    ''' Image refresh runs first, so the logo is current before printing. With a custom QR, the
    ''' {bib} placeholder is replaced by the athlete's bib. A failed or missing athlete leaves imgQR
    ''' as Nothing, and the receipt prints without it.
    ''' </summary>
    Public Sub StampaTempi(callero As Integer, tempi As DatiSITempi, situazione As SituazioneType, intPunti As Short, strPosizione As String, Optional seqOriginale As Boolean = False)
        If RefreshImmagini Then
            CreaImmaginiStampa()
        End If
        Dim stampa As StampaSplit

        If CustomQR Then
            Dim atleta = GetAtletaFromScarico(tempi)
            imgQR = Nothing
            If atleta IsNot Nothing Then
                Try
                    imgQR = Nothing
                    imgQR = Utils.Instance.GetImage(Impostazioni.QR.Replace("{bib}", atleta.Pettorale.ToString))
                Catch
                End Try
            End If
        End If

        stampa = New StampaSplit
        stampa.Stampa(tempi, PrinterSettings, GetTempoPartenza(), FileGara, Impostazioni, TestCards, imgLogo, imgQR, situazione, strPosizione, Impostazioni.StampaMini, Not Impostazioni.StampaMini80, StampaLoStesso)
    End Sub

    ''' <summary>
    ''' Start time is the race SportIdent start plus its offset when the race file's time is used,
    ''' otherwise the time set in FileGara. It is folded to 12 hours; for example, 14:30:00 becomes
    ''' 2:30:00.
    ''' </summary>
    Private Function GetTempoPartenza() As TimeSpan
        Dim tempoPartenzaGara As TimeSpan

        If FileGara.UsaTempoObterex AndAlso Gara IsNot Nothing Then
            tempoPartenzaGara = Gara.TempoPartenzaSportIdent + Gara.GetTempoSfasamento
        Else
            tempoPartenzaGara = FileGara.TempoPartenza
        End If

        If tempoPartenzaGara.Hours >= 12 Then
            tempoPartenzaGara = New TimeSpan(tempoPartenzaGara.Hours - 12, tempoPartenzaGara.Minutes, tempoPartenzaGara.Seconds)
        End If
        Return tempoPartenzaGara
    End Function

    ''' <summary>
    ''' Same source as GetTempoPartenza but without folding, so Sirap receives the 24-hour value.
    ''' </summary>
    Private Function GetTempoPartenza24() As TimeSpan
        Dim tempoPartenzaGara As TimeSpan

        If FileGara.UsaTempoObterex AndAlso Gara IsNot Nothing Then
            tempoPartenzaGara = Gara.TempoPartenzaSportIdent + Gara.GetTempoSfasamento
        Else
            tempoPartenzaGara = FileGara.TempoPartenza
        End If

        Return tempoPartenzaGara
    End Function

    ''' <summary>
    ''' The athlete's start is the race start plus their own offset. The arrival comes from the
    ''' first enabled option in order: a given finish control, finish 2, finish 3, or the last
    ''' punch. If the converted arrival is earlier than the start, 12 hours are added. For example,
    ''' a start of 11:00 and an arrival of 1:00 give 13:00 - 11:00 = 2:00.
    ''' </summary>
    Private Function GetFinalTime(ByRef tempoPartenzaGara As TimeSpan, atleta As DatiAtleta, tempi As DatiSITempi) As TimeSpan
        Dim tempoPartenza As TimeSpan
        Dim tempoArrivo As TimeSpan

        tempoPartenza = tempoPartenzaGara + atleta.TempoPartenza
        tempoArrivo = tempi.TempoArrivoSportIdent
        If Gara IsNot Nothing Then
            If Gara.UsaPuntoFinish Then
                tempoArrivo = Funzioni.GetTempo(tempi, Gara.PuntoFinish)
            ElseIf Gara.UsaFinish2 Then
                tempoArrivo = tempi.TempoArrivo2
            ElseIf Gara.UsaFinish3 Then
                tempoArrivo = tempi.TempoArrivo3
            ElseIf Gara.UsaUltimoPuntoFinish AndAlso tempi.NumeroPunzonature > 0 Then
                tempoArrivo = tempi.TempoSplit(tempi.NumeroPunzonature - 1)
            End If
        End If

        ' The start is brought below 12 hours so that it is compared on the same scale as the
        ' converted arrival.
        If tempoPartenza.Hours >= 12 Then
            tempoPartenza -= New TimeSpan(12, 0, 0)
        End If

        Dim tempoArrivo2 = GetFormato12(tempoArrivo)
        If tempoArrivo2 < tempoPartenza Then
            tempoArrivo2 += New TimeSpan(12, 0, 0)
        End If

        Dim FinalTime = tempoArrivo2 - tempoPartenza

        Return FinalTime
    End Function

    ''' <summary>
    ''' A missing finish gives a zero time. A missing start uses the file's start time. Both values
    ''' are converted and wrapped by 12 hours, as in GetFinalTime.
    ''' </summary>
    Private Function GetFinalTimeSenzaGara(tempi As DatiSITempi) As TimeSpan
        Dim finalTime As TimeSpan

        If tempi.MancaFinish Then
            finalTime = New TimeSpan(0, 0, 0)
        Else

            Dim tempoPartenza As TimeSpan
            Dim tempoArrivo As TimeSpan

            If tempi.MancaStart Then
                tempoPartenza = FileGara.TempoPartenza
            Else
                tempoPartenza = tempi.TempoPartenzaSportident
            End If

            tempoPartenza = GetFormato12(tempoPartenza)
            tempoArrivo = GetFormato12(tempi.TempoArrivoSportIdent)

            If tempoArrivo < tempoPartenza Then tempoArrivo += New TimeSpan(12, 0, 0)

            finalTime = tempoArrivo - tempoPartenza
        End If

        Return finalTime
    End Function

    ''' <summary>
    ''' Stores the athlete's start offset from their start punch. Nothing is done for grid starts,
    ''' or for SportIdent-with-grid starts when the card has no start punch. Start-source priority:
    ''' start control, start 2, start 3, then the first punch.
    ''' </summary>
    Private Sub UpdatePartenza(tempi As DatiSITempi, atleta As DatiAtleta, tempoPartenzaGara As TimeSpan)
        If Not FileGara.UsaFileObterex Then Exit Sub
        If Gara Is Nothing Then Exit Sub

        If Gara.TipoTempoPartenza = TypePartenza.Griglia Then
            Exit Sub
        ElseIf Gara.TipoTempoPartenza = TypePartenza.SportidentGriglia AndAlso tempi.MancaStart Then
            Exit Sub
        End If
        Dim tempoPartenza As TimeSpan = tempi.TempoPartenzaSportident

        If Gara IsNot Nothing Then
            If Gara.UsaPuntoStart Then
                tempoPartenza = Funzioni.GetTempo(tempi, Gara.PuntoStart)
            ElseIf Gara.UsaStart2 Then
                tempoPartenza = tempi.TempoPartenza2
            ElseIf Gara.UsaStart3 Then
                tempoPartenza = tempi.TempoPartenza3
            ElseIf Gara.UsaPrimoPuntoStart AndAlso tempi.NumeroPunzonature > 0 Then
                tempoPartenza = tempi.TempoSplit(0)
            End If
        End If

        ' A punch earlier than the race SportIdent start is taken as afternoon. For example, a
        ' race start of 9:00 and a punch of 2:15 become 14:15.
        If tempoPartenza < Gara.TempoPartenzaSportIdent Then
            tempoPartenza = New TimeSpan(tempoPartenza.Hours + 12, tempoPartenza.Minutes, tempoPartenza.Seconds)
        End If

        If atleta IsNot Nothing Then
            'che senso ha, quando so che il tempo non lo devo salvare, andarmi a calcolare questa cosa qui?
            atleta.TempoPartenza = tempoPartenza - tempoPartenzaGara
            ' The offset is kept under 12 hours. For example, 14:15 - 1:00 = 13:15 becomes 1:15.
            If atleta.TempoPartenza.Hours >= 12 Then
                atleta.TempoPartenza -= New TimeSpan(12, 0, 0)
            End If
        End If
    End Sub

End Class
