' Prints the small-format receipts for a card readout and for a compact ranking, writing to the
' VB6-compatible Printer object in millimetre coordinates. StampaTempiMini looks up the athlete
' from the readout, then prints the header, the identity rows, the start, finish and total time,
' one row per punch, the final leg, the status and any alerts, and closes the page with EndDoc.
' The private time helpers turn readout clock times into elapsed times, adding twelve hours when a
' punch reads earlier than its reference start. GetErroriPunti copies the punched codes into the
' athlete before building the course-check message.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

Partial Friend Class FrmMain
    Inherits Form

#Region "Gestione del file pubblico"
#End Region

#Region "Stampa del Tempo Mini"
    ''' <summary>
    ''' Everything printed depends on whether the readout matches an athlete of the loaded race.
    ''' When no athlete is found, the receipt falls back to card-only times. Each section moves down
    ''' with Printer.Print(), so the order of the blocks below is the order on paper.
    ''' </summary>
    Public Sub StampaTempiMini(callero As Integer, tempi As DatiSITempi, situazione As SituazioneType, intPunti As Short, strPosizione As String)
        'Nuova parte TT
        Dim atleta As DatiAtleta = Nothing
        ' False whenever the Obterex file is not in use, so every athlete-specific block is
        ' skipped and atleta stays Nothing.
        Dim atletaEsiste As Boolean 'Se trova l'atleta vuol dire che fa parte della gara corrente, oppure che è stata scaricata una gara senza selezionare la gara corrente
        ' Set only when the Obterex file is in use and no athlete matches. It adds a warning line
        ' under the card number.
        Dim Test As Boolean = False
        Dim Ludico As Boolean
        Dim errori As String
        Dim i, j As Short
        Dim tempoPartenzaGara As TimeSpan
        Dim tempoNecessario As TimeSpan
        Dim tempoFinish As TimeSpan

        Dim fract As String
        Dim Decimi As Integer

        ' When true, an extra column with each punch's estimated error is printed.
        Dim StimaErrore As Boolean

        StimaErrore = False
        Ludico = False

        'Recupera il tempo della partenza
        tempoPartenzaGara = Me.GetTempoPartenza()

        ' With the Obterex file off, neither the athlete lookup nor the ludic or error-estimate
        ' logic runs.
        If FileGara.UsaFileObterex Then
            'Verifica che l'atleta faccia parte della gara in corso
            'questo serve se l'utente ha caricato una gara dal canale gare nazionali senza selezionare la gara
            atleta = Me.GetAtletaFromScarico(tempi)
            atletaEsiste = (Not atleta Is Nothing)
            If Not atletaEsiste Then
                Test = True
            End If

            'Se non gestisce da campo compreso NT non stampo il chip
            If Not atletaEsiste Then
                ' The receipt is dropped only when all of these hold: no athlete was found, the
                ' setting is on, TestCards exists, and the card is not in it. If TestCards is
                ' Nothing, printing goes on.
                If Impostazioni.NonStampareCalleRoNT Then
                    If Not TestCards Is Nothing Then
                        'Controlla che non sia una card di TEST
                        If TestCards.Contains(callero) Then
                            'E' una card di test non si può escludere
                        Else
                            Exit Sub
                        End If
                    End If
                End If
            End If

            'Se l'atleta supera i limiti di stima non lo stampo
            'se odino non deve fare la stima se non sono stati caricati i dati completi
            If atletaEsiste AndAlso Impostazioni.StampaStimaErrore Then
                ' A point count of zero or less means the athlete's punch data is not loaded yet,
                ' so it is reloaded before the estimate uses it.
                If (atleta.NumeroPunti <= 0) Then
                    'se è inferiore a zero devo leggere nuovamente i dati
                    CaricaSITempi(atleta, tempi, tempoPartenzaGara)
                End If
                StimaErrore = atleta.CalcolaTempiErrori(Me.Gara, Impostazioni.MinAtletiStima)
            Else
                StimaErrore = False 'per libera non stimo gli errori in stampa
            End If

            'E' ludico???? Allora non lo stampo
            Ludico = Me.CategoriaLudica(atleta)
            If Not (Impostazioni.StampaLudico) Then
                If Ludico Then
                    Exit Sub
                End If
            End If

            ' Ludic athletes never get the error column. In the CLA status they also get "Percorso
            ' Corretto" instead of the classified line.
            If Ludico Then
                StimaErrore = False 'Per gli ausiliari non stimo gli errori
            End If
        Else
            atletaEsiste = False
        End If

        'Che si debba fare, già qua è tutto comunque impostato
        Printer.ForeColor = ColorTranslator.ToOle(Color.Black)
        ' From here on, every CurrentX value is in millimetres. Labels sit at 5, 20, 35 and 50,
        ' and the bold values are shifted one millimetre right (6, 21, 36, 51).
        Printer.ScaleMode = ScaleModeConstants.vbMillimeters

        'Stampa gara intestazione
        Printer.FontSize = 8
        Printer.FontName = "Arial"

        'e adesso l'intestazione quelli non di gara, mentre per quelli di gara c'è anche il nome e il pettorale aggiuntivo
        Stampa.StampaIntestazioneMini(Printer, Me.Gara, IIf(Impostazioni.UsaLogo, imgLogo, Nothing))

        'Passo alla riga successiva
        Printer.FontSize = 6
        Printer.Print()

        'Adesso stampa il callero
        Printer.CurrentX = 5
        Printer.Write(Impostazioni.Traduci("Card"))

        '##########################################################
        'Se arrivo qua devo scrivere anche il nome e il pettorale
        UpdatePartenza(tempi, atleta, tempoPartenzaGara)

        'stampo i dettagli principali
        If atletaEsiste Then
            'scrive però solo se esiste
            Printer.CurrentX = 17
            Printer.Write(Impostazioni.Traduci("Pett."))
            Printer.CurrentX = 24
            Printer.Write(Stampa.TroncaStringa(Printer, Impostazioni.Traduci("Nome"), 50))
        End If

        'Adesso stampa il callero
        Printer.Print()
        Printer.FontSize = 7
        Printer.CurrentX = 6
        Printer.FontBold = True
        Printer.Write(Str(callero))
        Printer.FontBold = False
        If atletaEsiste Then
            Printer.FontSize = 7
            Printer.FontBold = True
            Printer.CurrentX = 18
            Printer.Write(Stampa.TroncaStringa(Printer, CStr(atleta.Pettorale), 9))
            Printer.CurrentX = 25
            Printer.Write(Stampa.TroncaStringa(Printer, atleta.GetNome(), 50))
            Printer.FontBold = False
        End If

        ' If a test card was not excluded above, the test text replaces the "data not present"
        ' warning.
        If Test Then
            Printer.FontSize = 5
            Printer.CurrentX = 21
            If TestCards.Contains(callero) Then
                Printer.Write("TEST TEST TEST TEST")
            Else
                Printer.Write(Impostazioni.Traduci("Dati non presenti - passare in postazione computer"))
            End If
        End If

        '#########################################################
        Printer.Print()
        If atletaEsiste Then
            'Scrivo società e categoria
            Printer.FontSize = 6
            Printer.CurrentX = 5
            Printer.Write(Stampa.TroncaStringa(Printer, Impostazioni.Traduci("Società"), 40))
            Printer.CurrentX = 46
            Printer.Write(Stampa.TroncaStringa(Printer, Impostazioni.Traduci("Categoria"), 25))

            Printer.Print()
            Printer.FontBold = True
            Printer.FontSize = 7
            Printer.CurrentX = 6
            Printer.Write(Stampa.TroncaStringa(Printer, atleta.Societa, 40))
            Printer.CurrentX = 47
            Printer.Write(Stampa.TroncaStringa(Printer, atleta.Categoria, 25))
            Printer.FontBold = False


            Printer.Print()
            Printer.FontSize = 6
            Printer.CurrentX = 5
            Printer.Write(Impostazioni.Traduci("Partenza"))
            Printer.CurrentX = 20
            Printer.Write(Impostazioni.Traduci("Arrivo"))
            Printer.CurrentX = 35
            Printer.Write(Impostazioni.Traduci("Tempo"))
            If Me.Gara.TipoGara = Enums.TypeGara.Score Then
                Printer.CurrentX = 50
                Printer.Write(Impostazioni.Traduci("Punti"))
            End If
            Printer.Print()

            Printer.FontBold = True
            Printer.FontSize = 7
            Printer.CurrentX = 6
            ' Milliseconds are shown only when they are not zero, as in every TsToString call here
            ' that passes the flag.
            Printer.Write(Utils.Instance.TsToString(atleta.TempoPartenza, Not (atleta.TempoPartenza.Milliseconds = 0)))
            Printer.CurrentX = 21
            ' The arrival column is measured from the race start, while the total time next to it
            ' is measured from the athlete's own start.
            Printer.Write(GetTempoArrivo(tempoPartenzaGara, tempi))
            Printer.CurrentX = 36

            tempoFinish = Me.GetFinalTime(tempoPartenzaGara, atleta, tempi)
            Printer.Write(Utils.Instance.TsToString(tempoFinish, Not (tempoFinish.Milliseconds = 0)))
            If Me.Gara.TipoGara = Enums.TypeGara.Score Then
                Printer.CurrentX = 51
                Printer.Write(Str(intPunti))
            End If
            Printer.FontBold = False

        Else
            'Aggiungo le informazioni relative al primo start e finish comunque
            Printer.FontSize = 6
            Printer.CurrentX = 5
            Printer.Write(Impostazioni.Traduci("Partenza"))
            Printer.CurrentX = 20
            Printer.Write(Impostazioni.Traduci("Arrivo"))
            Printer.CurrentX = 35
            Printer.Write(Impostazioni.Traduci("Tempo"))
            Printer.Print()

            Printer.FontBold = True
            Printer.FontSize = 7
            Printer.CurrentX = 6
            ' Without an athlete, the start column shows the card's start punch relative to the
            ' race start, or dashes if the card has no start punch.
            Printer.Write(GetTempoPartenzaSenzaGara(tempoPartenzaGara, tempi))
            Printer.CurrentX = 21
            Printer.Write(GetTempoArrivo(tempoPartenzaGara, tempi))
            Printer.CurrentX = 36

            tempoFinish = Me.GetFinalTimeSenzaGara(tempi)
            Printer.Write(Utils.Instance.TsToString(tempoFinish, Not (tempoFinish.Milliseconds = 0)))
            Printer.FontBold = False
        End If

        '###########################################################
        'Adesso devo stampare i punti callero 
        Printer.Print() : Printer.Print()
        Printer.FontSize = 5
        Printer.FontItalic = True

        Printer.CurrentX = 5
        Printer.Write(Impostazioni.Traduci("Punto"))
        Printer.CurrentX = 21
        Printer.Write(Impostazioni.Traduci("Intermedio"))
        Printer.CurrentX = 36
        Printer.Write(Impostazioni.Traduci("Progressivo"))
        If StimaErrore Then
            Printer.CurrentX = 52
            Printer.Write(Impostazioni.Traduci("Stima Errore(s)"))
        End If
        Printer.FontItalic = False
        Printer.Print()

        Printer.DrawWidth = 1
        Printer.FontSize = 8

        ' j is not read afterwards.
        j = tempi.NumeroPunzonatureEx

        Dim progSi As TimeSpan = New TimeSpan(0, 0, 0)
        Dim tempoSi As TimeSpan
        Dim puntoOK As Integer
        Dim tempoSiClassifica As TimeSpan = New TimeSpan(0, 0, 0)
        Dim SituazioneArrivo As Boolean

        ' Each row shows the punch number and control code, the leg time, and the progressive
        ' time. A control rejected by VerificaPunto gets "!!" after its code.
        For i = 0 To tempi.NumeroPunzonatureEx - 1
            Printer.CurrentX = 5

            puntoOK = CInt(VerificaPunto(i, tempi, atleta))
            ' For example, the third punch at control 45 prints as "03 (45)", or "03 (45)!!" when
            ' rejected.
            Printer.Write(String.Format("{0:D2} ({1}){2}", (i + 1), tempi.CodicePuntoEx(i), IIf(puntoOK, "", "!!")))


            Printer.CurrentX = 22
            If atletaEsiste Then
                ' The highest progressive time seen is kept so the finish can be compared against
                ' it after the loop.
                tempoSi = GetSITime(tempoPartenzaGara, tempi, atleta, i, True)
                'memorizzo il tempo dell'ultimo punto per il calcolo del tempo arrivo asportident.
                If tempoSi > tempoSiClassifica Then
                    tempoSiClassifica = tempoSi
                End If
            Else
                ' Without a start punch there is no reference, so the stored split is printed
                ' unchanged.
                If (tempi.MancaStart) Then
                    tempoSi = tempi.TempoSplitEx(i)
                Else
                    tempoSi = Me.GetSITimeSenzaGara(tempi, i)
                End If
            End If

            ' progSi carries the previous progressive time, so the first leg is measured from
            ' zero.
            tempoNecessario = tempoSi - progSi
            progSi = tempoSi

            ' Hours are folded into minutes. For example, 1h05m20s prints as "65:20". Any days
            ' part of the TimeSpan is not shown.
            Printer.Write(String.Format("{0:D2}:{1:D2}", (tempoNecessario.Hours * 60 + tempoNecessario.Minutes), tempoNecessario.Seconds)) 'Intermedio
            Printer.CurrentX = 36
            Printer.Write(Utils.Instance.TsToString(tempoSi)) 'Progressivo
            ' The index check keeps the loop from reading past the estimate array when it has
            ' fewer entries than punches.
            If StimaErrore AndAlso atleta.TempiErrore IsNot Nothing AndAlso i < atleta.TempiErrore.Length Then
                Printer.CurrentX = 55
                Printer.Write(String.Format("{0:###}", atleta.TempiErrore(i)))
            End If
            Printer.Print()
        Next i

        SituazioneArrivo = False

        If atletaEsiste Then
            ' The finish is recomputed with the same rule as the total-time column. If any punch
            ' is later than this finish, SituazioneArrivo changes the classified status into a
            ' "finish time not correct" line.
            tempoSi = GetFinalTime(tempoPartenzaGara, atleta, tempi)
            If (tempoSiClassifica > tempoSi) Then
                SituazioneArrivo = True
            End If
        Else
            If (tempi.MancaStart) Then
                tempoSi = tempi.TempoArrivoSportIdent
            Else
                tempoSi = Me.GetFinalTimeSenzaGara(tempi)
            End If
        End If

        Printer.CurrentX = 36
        Printer.Write(Utils.Instance.TsToString(tempoSi, Not (tempoSi.Milliseconds = 0))) 'Progressivo

        ' The final leg runs from the last punch to the finish. Unlike the other legs, it shows
        ' tenths of a second.
        tempoNecessario = tempoSi - progSi

        Printer.CurrentX = 22

        fract = ""
        If tempoNecessario.Milliseconds <> 0 Then
            ' Tenths come from milliseconds rounded down. For example, 450 ms becomes 4, so
            ' 2m07.45s prints as "02:07,4".
            Decimi = Math.Floor(tempoNecessario.Milliseconds / 100)
            fract = String.Format(",{0}", Decimi)
        End If
        Printer.Write(String.Format("{0:D2}:{1:D2}{2}", (tempoNecessario.Hours * 60 + tempoNecessario.Minutes), tempoNecessario.Seconds, fract))
        Printer.Print()

        '###############################################################
        'stampa la situazione tecnica
        Printer.Print()

        Printer.CurrentX = 5
        Printer.FontSize = 8

        'Mi gestisco anche gli atleti non di Gara, forzando il codice corretto per calcolare la classifica 
        'di Rilevamento
        errori = Me.GetStringaErrore(tempi)

        ' Only the CLA, MAN and ERR states print a status line. Any other value prints nothing
        ' here but still gets the messages below.
        Select Case situazione
            Case SituazioneType.SituazioneCLA
                Dim strPos As String = ""
                ' The ranking position is appended in brackets only when one was passed in.
                If (Not String.IsNullOrEmpty(strPosizione)) Then
                    strPos = String.Format(" ({0})", strPosizione)
                End If
                Printer.Write(Impostazioni.Traduzioni("Situazione") + ": ")
                Printer.FontBold = True
                If (Ludico) Then
                    Printer.Print(Impostazioni.Traduzioni("Percorso Corretto"))
                ElseIf (SituazioneArrivo) Then
                    Printer.Print(Impostazioni.Traduzioni("Tempo finish non corretto"))
                Else
                    Printer.Print(Impostazioni.Traduzioni("CL - Classificato") + strPos)
                End If
                Printer.FontBold = False
            Case SituazioneType.SituazioneMAN
                Printer.Write(Impostazioni.Traduzioni("Situazione") + ": ")
                Printer.FontBold = True
                Printer.Print(Impostazioni.Traduzioni("PM - Punzonatura Mancante"))
                Printer.FontBold = False
                ' For missing or wrong punches, the error text from GetStringaErrore follows on
                ' its own line.
                If Not String.IsNullOrEmpty(errori) Then
                    Printer.CurrentX = 5
                    Printer.Print(errori)
                End If
            Case SituazioneType.SituazioneERR
                Printer.Write(Impostazioni.Traduzioni("Situazione") + ": ")
                Printer.FontBold = True
                Printer.Print(Impostazioni.Traduzioni("PE - Punzonatura Errata"))
                Printer.FontBold = False

                If Not String.IsNullOrEmpty(errori) Then
                    Printer.CurrentX = 5
                    Printer.Print(errori)
                End If
        End Select


        'Stampo le informazioni sulle errate a punti***** a parte nella gara a linee è riportata la sequenza corretta
        errori = Me.GetErroriPunti(situazione, atleta, tempi)
        If Not String.IsNullOrEmpty(errori) Then
            Printer.CurrentX = 5
            Printer.FontSize = 5
            Printer.Print(errori)
        End If

        'se multipercorso senza abbinamento percorso stampo una linea di alert
        If (Not Me.Gara Is Nothing AndAlso Me.Gara.MultiPercorso) Then
            If (Not atleta Is Nothing) Then
                ' In a multi-course race, an athlete with no course assigned gets a large warning
                ' five millimetres lower.
                If (String.IsNullOrEmpty(atleta.Percorso)) Then
                    Printer.CurrentX = 5
                    Printer.CurrentY = Printer.CurrentY + 5
                    Printer.FontSize = 10
                    Printer.Print(Impostazioni.Traduzioni("MANCA ABBINAMENTO PERCORSO"))
                End If
            End If
        End If

        If (Not Me.Gara Is Nothing) Then
            If (Me.Gara.TipoGara = Enums.TypeGara.Staffetta) Then
                If (Not atleta Is Nothing) Then
                    If (atleta.Frazione > 1) Then
                        ' A relay leg after the first gets a warning if it has no start time and
                        ' StaffettaLancio is false.
                        If (atleta.TempoPartenza.TotalSeconds = 0 AndAlso (Not atleta.StaffettaLancio)) Then
                            Printer.CurrentX = 5
                            Printer.CurrentY = Printer.CurrentY + 5
                            Printer.FontSize = 10
                            Printer.Print(Impostazioni.Traduzioni("TEMPO PARTENZA NON PRESENTE."))
                        End If
                    End If
                End If
            End If
        End If

        '###############################################################        
        'Stampo il pie di pagina condiviso
        Printer.Print()

        Stampa.StampaPieDiPaginaMini(Printer)

        Printer.Print()

        ' Each of these blocks is placed at the current Y position, so they stack below the footer
        ' in this order.
        If Utils.Instance.IsMVP(callero) Then
            Stampa.StampaMvp(Printer, 22, Printer.CurrentY)
        End If
        Stampa.StampaCompleanno(Printer, atleta, 5, Printer.CurrentY)

        'L'ultima cosa da fare è stampare un msg custom se impostato
        If (Impostazioni.UseMsgCustom) Then
            Stampa.StampaMessaggio(Printer, 5, Impostazioni.MsgCustom, Impostazioni.MsgFontSize, Impostazioni.MsgFont, Impostazioni.MsgFontStyle)
        End If

        'Inserisce il QR CODE se abilitato
        If (Impostazioni.UsaQR) Then
            Try
                If (Not imgQR Is Nothing) Then
                    Dim wInMm, hinMm As Double
                    ' The image size in pixels is converted to millimetres with 25.4 mm per inch
                    ' and the image's own DPI, then halved. For example, 200 px at 96 DPI gives
                    ' 52.9 mm, printed at about 26.5 mm.
                    wInMm = ((imgQR.Width * 25.4) / (imgQR.HorizontalResolution))
                    hinMm = ((imgQR.Height * 25.4) / (imgQR.VerticalResolution))
                    ' Any error while drawing the QR image is caught, so the page is still closed
                    ' by EndDoc.
                    Printer.PaintPicture(imgQR, 0, Printer.CurrentY, wInMm / 2, hinMm / 2)
                End If
            Catch ex As Exception

            End Try
        End If

        'Provo a chiudere il documento
        Printer.EndDoc()
    End Sub
#End Region

#Region "Stampa della Classifica Mini"
    ''' <summary>
    ''' Prints one line per enabled card: a position number, the card, the final time and the
    ''' status, in the order given by the OrdinaSITEmpi comparer.
    ''' </summary>
    Public Sub StampaClassificaMini()
        Printer.ForeColor = ColorTranslator.ToOle(Color.Black)
        Printer.ScaleMode = ScaleModeConstants.vbMillimeters

        Printer.FontSize = 8
        ' A fixed-width font keeps the columns aligned from line to line.
        Printer.FontName = "Courier New"

        Dim lista As List(Of DatiSITempi) = New List(Of DatiSITempi)
        Dim posizione As Integer
        Dim dato, datoStampa As DatiSITempi

        'Raccolgo solo le card abilitate, quelle senza arrivo sono mancanti
        For Each dato In FileGara.Dati
            If Not dato.Disable Then
                ' This writes "MAN" into the shared race data itself, not only into the printed
                ' copy. A status that is already set is never replaced.
                If String.IsNullOrEmpty(dato.Stato) AndAlso dato.MancaFinish Then
                    dato.Stato = "MAN"
                End If
                lista.Add(dato)
            End If
        Next

        lista.Sort(New Obterex.Engine.Compare.OrdinaSITEmpi())

        Printer.Print()
        posizione = 1
        For Each datoStampa In lista
            Printer.CurrentX = 5
            ' Positions are zero-padded to three digits, so the first line prints "001". Numbering
            ' follows list order only and does not handle ties.
            Printer.Write(String.Format("{0:D3}", posizione))
            Printer.CurrentX = 10
            Printer.Write(datoStampa.Callero)
            Printer.CurrentX = 27
            Printer.Write(Utils.Instance.TsToString(datoStampa.TempoFinale))
            Printer.CurrentX = 46
            Printer.Write(datoStampa.Stato)
            Printer.Print()
            posizione = posizione + 1
        Next

        Printer.EndDoc()
    End Sub
#End Region

#Region "Funzioni Private"

#Region "Gestione del tempo di partenza"
    ''' <summary>
    ''' The race start comes from the Obterex race when that timing is enabled and a race is loaded,
    ''' otherwise from the file.
    ''' </summary>
    Private Function GetTempoPartenza() As TimeSpan
        Dim tempo As TimeSpan
        If FileGara.UsaTempoObterex AndAlso Not Gara Is Nothing Then
            tempo = Gara.TempoPartenzaSportIdent + Gara.GetTempoSfasamento()
        Else
            tempo = FileGara.TempoPartenza
        End If

        ' Afternoon starts are folded back by twelve hours. For example, 13:05:30 becomes
        ' 01:05:30. Rebuilding the TimeSpan drops any milliseconds.
        If tempo.Hours >= 12 Then
            tempo = New TimeSpan(tempo.Hours - 12, tempo.Minutes, tempo.Seconds)
        End If

        Return tempo
    End Function

    ''' <summary>
    ''' Returns the card's start punch as elapsed time from the race start, or dashes when the card
    ''' has no start punch.
    ''' </summary>
    Private Function GetTempoPartenzaSenzaGara(tempoPartenzaGara As TimeSpan, tempi As DatiSITempi) As String
        If tempi.MancaStart Then
            Return "--:--:--"
        End If

        Dim tempoPartenzaSportident As TimeSpan
        Dim tempoAttuale As TimeSpan

        tempoPartenzaSportident = Me.GetFormato12(tempi.TempoPartenzaSportident)
        ' A start that reads earlier than the race start is taken as being in the next twelve-hour
        ' half. For example, a race start of 11:50 and a punch read as 00:10 gives 00:20.
        If tempoPartenzaSportident < tempoPartenzaGara Then
            tempoPartenzaSportident = tempoPartenzaSportident.Add(New TimeSpan(12, 0, 0))
        End If

        tempoAttuale = tempoPartenzaSportident - tempoPartenzaGara

        Return Utils.Instance.TsToString(tempoAttuale, Not (tempoAttuale.Milliseconds = 0))
    End Function

    ''' <summary>
    ''' Returns the finish as elapsed time from the race start, or dashes when the card has no
    ''' finish punch.
    ''' </summary>
    Private Function GetTempoArrivo(tempoPartenzaGara As TimeSpan, tempi As DatiSITempi) As String
        If tempi.MancaFinish Then
            Return "--:--:--"
        End If

        Dim tempoArrivoSportident As TimeSpan
        Dim tempoAttuale As TimeSpan

        tempoArrivoSportident = Me.GetFormato12(tempi.TempoArrivoSportIdent)

        If (Not Me.Gara Is Nothing) Then
            ' The finish source is chosen in this order: the race's finish control when
            ' configured, then the last punch when that option is on and there is at least one
            ' punch, and otherwise the finish station time.
            If (Me.Gara.UsaPuntoFinish) Then
                Dim tempoFinish As TimeSpan = Funzioni.GetTempo(tempi, Me.Gara.PuntoFinish)
                tempoArrivoSportident = Me.GetFormato12(tempoFinish)
            Else
                If (Me.Gara.UsaUltimoPuntoFinish) Then
                    If (tempi.NumeroPunzonature > 0) Then
                        ' This uses the plain punch list, while the printed rows use the Ex list.
                        Dim tempoFinish As TimeSpan = tempi.TempoSplit(tempi.NumeroPunzonature - 1)
                        tempoArrivoSportident = Me.GetFormato12(tempoFinish)
                    End If
                End If
            End If
        End If

        If (tempoArrivoSportident < tempoPartenzaGara) Then
            tempoArrivoSportident = tempoArrivoSportident.Add(New TimeSpan(12, 0, 0))
        End If
        tempoAttuale = tempoArrivoSportident - tempoPartenzaGara

        Return Utils.Instance.TsToString(tempoAttuale, Not (tempoAttuale.Milliseconds = 0))
    End Function

    ''' <summary>
    ''' Returns a punch time measured from the athlete's own start, which is the race start plus the
    ''' athlete's start offset. The ex flag picks the Ex punch list used by the printed rows.
    ''' tempoPartenzaGara is passed ByRef but is not changed.
    ''' </summary>
    Private Function GetSITime(ByRef tempoPartenzaGara As TimeSpan, tempi As DatiSITempi, atleta As DatiAtleta, ByVal indexPunto As Short, Optional ex As Boolean = False) As TimeSpan
        Dim tempoPartenza, tempoSi As TimeSpan

        tempoPartenza = Me.GetFormato12(tempoPartenzaGara + atleta.TempoPartenza)
        If ex Then
            tempoSi = GetFormato12(tempi.TempoSplitEx(indexPunto))
        Else
            tempoSi = GetFormato12(tempi.TempoSplit(indexPunto))
        End If

        ' Adding twelve hours handles a punch that reads earlier than the start after folding. For
        ' example, a start of 11:40 and a punch read as 00:25 gives 00:45.
        If tempoPartenza > tempoSi Then
            tempoSi = tempoSi.Add(New TimeSpan(12, 0, 0))
        End If

        Return tempoSi - tempoPartenza
    End Function

    ''' <summary>
    ''' Same as GetSITime, but measured from the card's own start punch, for readouts with no
    ''' matching athlete.
    ''' </summary>
    Private Function GetSITimeSenzaGara(tempi As DatiSITempi, ByVal indexPunto As Short) As TimeSpan
        Dim tempoPartenza, tempoSi As TimeSpan

        tempoPartenza = Me.GetFormato12(tempi.TempoPartenzaSportident)
        tempoSi = GetFormato12(tempi.TempoSplitEx(indexPunto))

        If tempoPartenza > tempoSi Then
            tempoSi = tempoSi.Add(New TimeSpan(12, 0, 0))
        End If

        Return tempoSi - tempoPartenza
    End Function

    ''' <summary>
    ''' Returns the athlete's total time, using the same finish-source priority as GetTempoArrivo.
    ''' </summary>
    Private Function GetFinalTime(ByRef tempoPartenzaGara As TimeSpan, atleta As DatiAtleta, tempi As DatiSITempi) As TimeSpan
        Dim tempoPartenza, tempoSi, tempoFinale As TimeSpan

        tempoPartenza = tempoPartenzaGara + atleta.TempoPartenza
        tempoSi = tempi.TempoArrivoSportIdent

        If (Not Me.Gara Is Nothing) Then
            If (Me.Gara.UsaPuntoFinish) Then
                Dim tempoFinal As TimeSpan = Funzioni.GetTempo(tempi, Me.Gara.PuntoFinish)
                tempoSi = tempoFinal
            Else
                If (Me.Gara.UsaUltimoPuntoFinish) Then
                    If (tempi.NumeroPunzonature > 0) Then
                        Dim tempoFinal As TimeSpan = tempi.TempoSplit(tempi.NumeroPunzonature - 1)
                        tempoSi = tempoFinal
                    End If
                End If
            End If
        End If

        ' The start is folded by subtracting twelve hours directly, not through GetFormato12. For
        ' example, a race start of 10:00 plus a 2:30 offset gives 12:30, which becomes 0:30, and a
        ' finish read as 1:15 then gives 0:45.
        If tempoPartenza.Hours >= 12 Then
            tempoPartenza = tempoPartenza - New TimeSpan(12, 0, 0)
        End If

        tempoSi = Me.GetFormato12(tempoSi)
        ' A finish earlier than the folded start gets twelve hours added, so the result stays
        ' positive across the noon or midnight boundary.
        If tempoSi < tempoPartenza Then
            tempoSi = tempoSi + New TimeSpan(12, 0, 0)
        End If

        tempoFinale = (tempoSi - tempoPartenza)

        Return tempoFinale
    End Function
#End Region

    ''' <summary>
    ''' Builds the text listing discarded, out-of-sequence or missing controls for the athlete's
    ''' course. It returns an empty string when there is no race, the race is not a normal or relay
    ''' race, there is no athlete, or no course is found.
    ''' </summary>
    Private Function GetErroriPunti(situazione As SituazioneType, atleta As DatiAtleta, tempi As DatiSITempi) As String
        If Me.Gara Is Nothing Then Return ""

        Dim strSequenza As String

        'Controlla che il tipo di gara sia LO o staffetta
        If Me.Gara.TipoGara <> Enums.TypeGara.Normale AndAlso Me.Gara.TipoGara <> Enums.TypeGara.Staffetta Then
            Return ""
        End If

        If atleta Is Nothing Then Return ""

        Dim percorso As DatiPercorso = Me.Gara.GetPercorso(atleta)
        If percorso Is Nothing Then Return ""

        ' The athlete's control codes and count are replaced with the readout's, so the race
        ' checks below compare the card's actual punches against the course.
        For i As Integer = 0 To tempi.NumeroPunzonature - 1
            atleta.CodicePunto(i) = tempi.CodicePunto(i)
        Next i
        atleta.NumeroPunti = tempi.NumeroPunzonature

        ' Each status selects its own check: CLA lists discarded controls, ERR the sequence check,
        ' and MAN the missing controls.
        Select Case situazione
            Case SituazioneType.SituazioneCLA
                strSequenza = Me.Gara.MessaggioPunti(Me.Gara.PuntiErrati(atleta, percorso), Impostazioni.Traduci("Scartati"))
            Case SituazioneType.SituazioneERR
                strSequenza = Me.Gara.MessaggioPunti(Me.Gara.ControlloSequenza(atleta, percorso), Impostazioni.Traduzioni("Sequenza non valida"))
            Case SituazioneType.SituazioneMAN
                strSequenza = Me.Gara.MessaggioPunti(Me.Gara.PuntiMancanti(atleta, percorso), Impostazioni.Traduzioni("Manca"))
            Case Else
                strSequenza = ""
        End Select

        Return strSequenza
    End Function

#End Region
End Class
