Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Net

''' <summary>
''' SportIdent card downloads applied to the race: the reader files (.ord of Obterex Reader, .osc
''' of CalleRo), the cards and punches that reach the web server, and the SI backups. A download
''' gives the athlete of its card his punches, his start and finish (as the race's start and
''' finish options say) and a status from the check of the punches against his course.
''' </summary>
Public Class ImportCallero

    Public Shared Instance As New ImportCallero

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub New()
    End Sub

#Region "Reader files"

    Public Function IsValidReaderFile(file As String) As Boolean
        Dim ext = IO.Path.GetExtension(file).ToLowerInvariant()
        Return (ext = ".ord" OrElse ext = ".osc") AndAlso IO.File.Exists(file)
    End Function

    ''' <summary>
    ''' Loads the downloads of a reader file, only those of atleta's cards when he is given.
    ''' </summary>
    Public Function ApriSportIdent(file As String, modo As ModalitaCaricaSI, Optional atleta As DatiAtleta = Nothing) As List(Of ErroreImport)
        Dim errori As New List(Of ErroreImport)
        Dim fr = Apri(file, errori)
        If fr IsNot Nothing Then CaricaSportIdent(If(atleta Is Nothing, fr.Dati, DellAtleta(fr, atleta)), errori, modo, atleta)
        Return errori
    End Function

    Public Function RicaricaListaAtleti(file As String, atleti As List(Of DatiAtleta)) As List(Of ErroreImport)
        Dim errori As New List(Of ErroreImport)
        Dim fr = Apri(file, errori)
        If fr Is Nothing Then Return errori
        For Each at In atleti
            CaricaSportIdent(DellAtleta(fr, at), errori, ModalitaCaricaSI.RicaricaLista, at)
        Next
        Return errori
    End Function

    ''' <summary>
    ''' The last download of the card in the race's reader files, as it was read.
    ''' </summary>
    Public Function CaricaSequenzaOriginale(callero As Integer) As DatiSITempi
        Return Scarichi(callero).LastOrDefault()
    End Function

    ''' <summary>
    ''' All the downloads of the athlete's cards in the reader files made one: the punches of all in
    ''' order of time, the first start and the last finish.
    ''' </summary>
    Public Function MergeCardAtleta(atleta As DatiAtleta) As List(Of ErroreImport)
        Dim tutti = Scarichi(atleta.CalleRo, atleta.CalleRo2)
        If tutti.Count < 2 Then Return New List(Of ErroreImport) From {New ErroreImport(TipoErrore.Warning, LM.T("Pettorale {0}: nessuno scarico da unire", atleta.Pettorale), atleta)}
        Return New List(Of ErroreImport) From {Applica(atleta, Unisci(tutti))}
    End Function

    ''' <summary>
    ''' The last download of the chosen card of the athlete (his card, second card, relay card or
    ''' one he had before) in the reader files.
    ''' </summary>
    Public Function SelezionaSequenza(atleta As DatiAtleta, card As CardMode) As List(Of ErroreImport)
        Dim numero = {atleta.CalleRo, atleta.CalleRo2, atleta.CalleRoRelay, atleta.CalleRoOld, atleta.CalleRo2Old}(card)
        Dim t = Scarichi(numero).LastOrDefault()
        If t Is Nothing Then Return New List(Of ErroreImport) From {New ErroreImport(TipoErrore.Warning, LM.T("Dati della card {0} non trovati", numero), atleta)}
        Return New List(Of ErroreImport) From {Applica(atleta, t)}
    End Function

    ''' <summary>
    ''' Reads a reader file and applies the changes of card, category and course made in the
    ''' reader that the race has not had yet (the race keeps how far it got, file by file).
    ''' </summary>
    Private Function Apri(file As String, errori As List(Of ErroreImport)) As FileReader
        Dim fr As New FileReader
        Try
            fr.ApriFileSwitch(file)
        Catch ex As Exception
            errori.Add(New ErroreImport(TipoErrore.Errore, LM.T("Impossibile leggere il file '{0}': {1}", file, ex.Message), Nothing))
            Return Nothing
        End Try
        Dim prog As Integer
        Gara.StatoModifiche.TryGetValue(file, prog)
        If fr.Modifiche.Count > 0 Then Gara.StatoModifiche(file) = Gara.ApplicaModifiche(fr.Modifiche, prog) + 1
        Return fr
    End Function

    Private Function DellAtleta(fr As FileReader, atleta As DatiAtleta) As List(Of DatiSITempi)
        Return fr.Dati.Where(Function(t) t.Callero <> 0 AndAlso (t.Callero = atleta.CalleRo OrElse t.Callero = atleta.CalleRo2)).ToList()
    End Function

    Private Function Scarichi(ParamArray card() As Integer) As List(Of DatiSITempi)
        Dim ret As New List(Of DatiSITempi)
        For Each file In Gara.PercorsiSportIdent.Where(AddressOf IsValidReaderFile)
            Dim fr As New FileReader
            fr.ApriFileSwitch(file)
            ret.AddRange(fr.Dati.Where(Function(t) Not t.Disable AndAlso t.Callero <> 0 AndAlso card.Contains(t.Callero)))
        Next
        Return ret
    End Function

#End Region

#Region "Downloads"

    ''' <summary>
    ''' Gives each download to the athlete of its card (atleta, when given). A card of no athlete is
    ''' listed once until the list of cards not found is cleared. SoloNonCaricati leaves the
    ''' athletes already loaded, and a disqualification stands unless the athlete's own reload is
    ''' asked. The last download of each card counts; an athlete who ran with both his cards gets
    ''' the two made one.
    ''' </summary>
    Public Sub CaricaSportIdent(tempi As List(Of DatiSITempi), errori As List(Of ErroreImport), modo As ModalitaCaricaSI, atleta As DatiAtleta)
        Dim perAtleta As New Dictionary(Of DatiAtleta, List(Of DatiSITempi))
        For Each t In tempi.Where(Function(x) Not x.Disable)
            Dim at As DatiAtleta
            Try
                at = If(atleta, Gara.GetAtletaFromScarico(t))
            Catch ex As Exception
                errori.Add(New ErroreImport(TipoErrore.Errore, ex.Message, Nothing))
                Continue For
            End Try
            If at Is Nothing Then
                If Not Gara.CardNonTrovate.Contains(t.Callero) Then
                    Gara.CardNonTrovate.Add(t.Callero)
                    errori.Add(NonTrovata(t.Callero))
                End If
                Continue For
            End If
            If Not perAtleta.ContainsKey(at) Then perAtleta(at) = New List(Of DatiSITempi)
            perAtleta(at).Add(t)
        Next
        For Each kv In perAtleta
            If modo = ModalitaCaricaSI.SoloNonCaricati AndAlso kv.Key.SportIdentCaricato Then Continue For
            If modo <> ModalitaCaricaSI.CaricaAtleta AndAlso kv.Key.Situazione = TypeSituazione.SQU Then Continue For
            Dim ultimi = kv.Value.GroupBy(Function(t) t.Callero).Select(Function(g) g.Last()).ToList()
            errori.Add(Applica(kv.Key, If(ultimi.Count = 1, ultimi(0), Unisci(ultimi))))
        Next
    End Sub

    ''' <summary>
    ''' Cards read by the reader and posted to the web server (one or more CalleRo elements).
    ''' </summary>
    Public Function CaricaDatiXml(xml As String) As List(Of ErroreImport)
        Dim errori As New List(Of ErroreImport)
        Dim tempi As New List(Of DatiSITempi)
        Try
            Dim doc As New Xml.XmlDocument
            doc.LoadXml(xml)
            For Each n As Xml.XmlNode In doc.SelectNodes("//CalleRo")
                Dim t As New DatiSITempi
                t.FromXml(n)
                tempi.Add(t)
            Next
        Catch ex As Exception
            errori.Add(New ErroreImport(TipoErrore.Errore, LM.T("Dati card non validi: {0}", ex.Message), Nothing))
            Return errori
        End Try
        CaricaSportIdent(tempi, errori, ModalitaCaricaSI.RicaricaTutto, Nothing)
        Return errori
    End Function

    ''' <summary>
    ''' The download applied to the athlete: start and finish from the card, the punches (doubles
    ''' dropped when the options ask) with their times from his start, his status and total.
    ''' </summary>
    Private Function Applica(at As DatiAtleta, t As DatiSITempi) As ErroreImport
        Dim percorso = Gara.GetPercorso(at)
        Dim zero = Gara.TempoPartenza
        at.SportIdentCaricato = True
        at.TempoScarico = t.TempoLettura
        at.TempoCheck = t.TempoCheck
        If at.CalleRo2 <> 0 AndAlso t.Callero = at.CalleRo2 Then
            at.BatteryVolt2 = t.BatteryVolt
            at.BatteryDate2 = t.BatteryDate
        Else
            at.BatteryVolt1 = t.BatteryVolt
            at.BatteryDate1 = t.BatteryDate
        End If

        Dim partenza = GetPartenza(t)
        Dim arrivo = GetArrivo(t)
        at.NoStart = Not partenza.HasValue
        at.NoFinish = Not arrivo.HasValue
        If partenza.HasValue Then at.TempoPartenzaSportIdent = partenza.Value
        If arrivo.HasValue Then at.TempoArrivoSportIdent = arrivo.Value
        Dim startCard = partenza.HasValue AndAlso Gara.TipoTempoPartenza <> TypePartenza.Griglia
        If startCard Then at.TempoPartenza = Relativo(partenza.Value, zero)
        If Gara.TipoTempoFine = TypeTempoFine.SportIdent Then at.TempoArrivo = If(arrivo.HasValue, Relativo(arrivo.Value, zero), TimeSpan.Zero)
        If Gara.TipoGara = TypeGara.Staffetta Then ImpostaTempiStaffetta(at, Nothing, Not startCard)

        Dim rotte = If(Gara.ValidaLanterneMancanti, Gara.StazioniNonFunzionanti, New List(Of Integer))
        If MyEngine.Instance.Opzioni.EliminaDoppiaPunzonatura Then
            t.EliminaPunzunatureDoppie(percorso, Gara.TipoGara, rotte, True)
        Else
            t.CopiaArray()
        End If
        at.ResetPuntiSplit()
        Dim inizio = zero + at.TempoPartenza
        For i = 0 To t.NumeroPunzonatureEx - 1
            at.CodicePunto(i) = t.CodicePuntoEx(i)
            at.TempoSplit(i) = Relativo(t.TempoSplitEx(i), inizio)
        Next
        at.NumeroPunti = t.NumeroPunzonatureEx

        Dim sit = Situazione(at, percorso, t, rotte)
        ' Without a finish time a hand-timed finish is judged when its time comes.
        If Gara.TipoTempoFine = TypeTempoFine.SportIdent OrElse at.TempoArrivo.TotalSeconds <> 0 Then at.Situazione = sit
        at.CalcolaTempoTotale(Gara)
        at.CaricaSplits(Gara.Attraversamenti)
        at.NoteAuto = If(percorso Is Nothing, LM.T("Percorso non trovato"), at.GetMessaggioErroriScarico(Gara))
        at.SportIdentControllo = at.Situazione <> TypeSituazione.CLA
        at.LastUpdate = Date.Now
        Dim cat = Gara.GetCategoria(at.Categoria)
        If cat IsNot Nothing Then cat.Modificata = True
        Return New ErroreImport(If(at.SportIdentControllo, TipoErrore.Warning, TipoErrore.Info),
                                LM.T("Pettorale {0} {1}: {2} {3} {4}", at.Pettorale, at.GetNome, Engine.Utils.Instance.GetSituazioneString(at.Situazione),
                                     Engine.Utils.Instance.TsToString(at.TempoTotale), at.NoteAuto).Trim, at)
    End Function

    ''' <summary>
    ''' Classified unless a control of the course is missing (a broken station excused when the race
    ''' says so): missing punches (PM) when the card has fewer punches than the course, wrong ones
    ''' (PE) otherwise; in a score race, unless a mandatory control is missing, the points taken
    ''' less the penalty for each minute begun over the time limit. A start or finish the race takes
    ''' from the card and that the card lacks is a missing punch too. No course, no judgement.
    ''' </summary>
    Private Function Situazione(at As DatiAtleta, percorso As DatiPercorso, t As DatiSITempi, rotte As List(Of Integer)) As TypeSituazione
        If percorso Is Nothing Then Return at.Situazione
        Dim sit = TypeSituazione.CLA
        Select Case Gara.TipoGara
            Case TypeGara.Normale, TypeGara.Staffetta, TypeGara.SequenzaLibera
                Dim libera = Gara.TipoGara = TypeGara.SequenzaLibera
                Dim lista = If(libera, Engine.Utils.Instance.VerificaSequenzaLiberaExtra(at, percorso), Engine.Utils.Instance.VerificaSequenzaExtra(at, percorso))
                If lista.Any(Function(p) p.Stato = TypeSequenza.Missing AndAlso Not rotte.Contains(p.CodicePunto)) Then
                    sit = If(libera OrElse at.NumeroPunti < percorso.NumeroPunti, TypeSituazione.MAN, TypeSituazione.ERR)
                End If
            Case TypeGara.Score
                Dim punti = 0
                For i = 0 To percorso.NumeroPunti - 1
                    If Array.IndexOf(at.CodicePunto, percorso.SequenzaPunti(i), 0, at.NumeroPunti) >= 0 Then
                        punti += percorso.PuntiScore(i)
                    ElseIf percorso.LanterneObbligatorie(i) Then
                        sit = TypeSituazione.MAN
                    End If
                Next
                Dim oltre = (at.TempoArrivo - at.TempoPartenza - percorso.TempoLimite).TotalMinutes
                If percorso.UtilizzoTempoLimite AndAlso oltre > 0 Then punti -= percorso.Penalita * CInt(Math.Ceiling(oltre))
                at.PuntiTotali = punti
            Case TypeGara.Trail
                at.CaricaPuntiTrail(percorso, t, Gara)
        End Select
        If Gara.TipoTempoFine = TypeTempoFine.SportIdent AndAlso at.NoFinish Then sit = TypeSituazione.MAN
        If Gara.TipoTempoPartenza = TypePartenza.Sportident AndAlso at.NoStart Then sit = TypeSituazione.MAN
        Return sit
    End Function

    ''' <summary>
    ''' The start of the card: the punch of the start control, the second or third start station,
    ''' the first punch, or the start station, as the race says; Nothing when the card has none.
    ''' </summary>
    Private Function GetPartenza(t As DatiSITempi) As TimeSpan?
        If Gara.UsaPuntoStart Then Return Punzonatura(t, Gara.PuntoStart)
        If Gara.UsaStart2 Then Return Se(Not t.MancaStart2, t.TempoPartenza2)
        If Gara.UsaStart3 Then Return Se(Not t.MancaStart3, t.TempoPartenza3)
        If Gara.UsaPrimoPuntoStart Then Return Se(t.NumeroPunzonature > 0, t.TempoSplit(0))
        Return Se(Not t.MancaStart, t.TempoPartenza)
    End Function

    Private Function GetArrivo(t As DatiSITempi) As TimeSpan?
        If Gara.UsaPuntoFinish Then Return Punzonatura(t, Gara.PuntoFinish)
        If Gara.UsaFinish2 Then Return Se(Not t.MancaFinish2, t.TempoArrivo2)
        If Gara.UsaFinish3 Then Return Se(Not t.MancaFinish3, t.TempoArrivo3)
        If Gara.UsaUltimoPuntoFinish Then Return Se(t.NumeroPunzonature > 0, t.TempoSplit(Math.Max(0, t.NumeroPunzonature - 1)))
        Return Se(Not t.MancaFinish, t.TempoArrivo)
    End Function

    Private Function Punzonatura(t As DatiSITempi, codice As Integer) As TimeSpan?
        Dim i = Array.IndexOf(t.CodicePunto, codice, 0, t.NumeroPunzonature)
        Return Se(i >= 0, t.TempoSplit(Math.Max(0, i)))
    End Function

    Private Shared Function Se(presente As Boolean, tempo As TimeSpan) As TimeSpan?
        If presente Then Return tempo
        Return Nothing
    End Function

    ''' <summary>
    ''' A clock time from zero. SportIdent may count on the 12-hour dial: both are folded to it and
    ''' a time before zero is taken past the turn (start 10:00, punch 1:05 gives 3:05).
    ''' </summary>
    Private Shared Function Relativo(tempo As TimeSpan, zero As TimeSpan) As TimeSpan
        Dim t = New TimeSpan(0, tempo.Hours Mod 12, tempo.Minutes, tempo.Seconds, tempo.Milliseconds)
        Dim z = New TimeSpan(0, zero.Hours Mod 12, zero.Minutes, zero.Seconds, zero.Milliseconds)
        If t < z Then t += New TimeSpan(12, 0, 0)
        Return t - z
    End Function

    ''' <summary>
    ''' Downloads made one: the punches of all in order of time, the first start and the last finish.
    ''' </summary>
    Private Function Unisci(scarichi As List(Of DatiSITempi)) As DatiSITempi
        Dim u As New DatiSITempi With {.Callero = scarichi(0).Callero, .IsMerge = True, .TempoCheck = scarichi(0).TempoCheck,
            .TempoLettura = scarichi.Max(Function(s) s.TempoLettura)}
        Dim punti = scarichi.SelectMany(Function(s) Enumerable.Range(0, s.NumeroPunzonature).Select(Function(i) New DatiSIPunto With {.CodicePunto = s.CodicePunto(i), .Tempo = s.TempoSplit(i)})).
            OrderBy(Function(p) p.Tempo).Take(DatiAtleta.MAX_PUNTI).ToList()
        For i = 0 To punti.Count - 1
            u.CodicePunto(i) = punti(i).CodicePunto
            u.TempoSplit(i) = punti(i).Tempo
        Next
        u.NumeroPunzonature = CByte(punti.Count)
        Dim partiti = scarichi.Where(Function(s) Not s.MancaStart).ToList()
        u.MancaStart = partiti.Count = 0
        If partiti.Count > 0 Then u.TempoPartenza = partiti.Min(Function(s) s.TempoPartenza)
        Dim arrivati = scarichi.Where(Function(s) Not s.MancaFinish).ToList()
        u.MancaFinish = arrivati.Count = 0
        If arrivati.Count > 0 Then u.TempoArrivo = arrivati.Max(Function(s) s.TempoArrivo)
        Return u
    End Function

    ''' <summary>
    ''' Relay times around a leg. With partenza the leg starts when the leg before it finished; the
    ''' next leg starts when this one finished. A mass-start leg keeps its own start.
    ''' </summary>
    Public Sub ImpostaTempiStaffetta(atleta As DatiAtleta, staffetta As DatiStaffetta, partenza As Boolean)
        staffetta = If(staffetta, Gara.GetStaffetta(atleta))
        If staffetta Is Nothing Then Return
        Dim frazioni = staffetta.GetAtleti().ToList()
        Dim i = frazioni.IndexOf(atleta)
        If partenza AndAlso i > 0 AndAlso Not atleta.StaffettaLancio AndAlso frazioni(i - 1).TempoArrivo.TotalSeconds > 0 Then
            atleta.TempoPartenza = frazioni(i - 1).TempoArrivo
        End If
        Dim dopo = Gara.GetNextAtleta(staffetta, atleta)
        If dopo Is Nothing OrElse dopo.StaffettaLancio OrElse atleta.TempoArrivo.TotalSeconds <= 0 Then Return
        dopo.TempoPartenza = atleta.TempoArrivo
        dopo.CalcolaTempoTotale(Gara)
    End Sub

#End Region

#Region "Single punches"

    Private Function NonTrovata(card As Integer) As ErroreImport
        Return New ErroreImport(TipoErrore.Errore, LM.T("Card {0} non trovata", card), Nothing)
    End Function

    ''' <summary>
    ''' A finish punch of the clock: the athlete of the card is classified (his punches are
    ''' checked when his card is read).
    ''' </summary>
    Public Sub CaricaTempoFine(card As Integer, tempo As String)
        Dim at = Gara.GetAtletaFromCallero(card)
        If at Is Nothing Then Return
        at.TempoArrivo = Relativo(Engine.Utils.Instance.StringToTs(tempo), Gara.TempoPartenza)
        If at.Situazione = TypeSituazione.PAR OrElse at.Situazione = TypeSituazione.GAR OrElse at.Situazione = TypeSituazione.NPA Then at.Situazione = TypeSituazione.CLA
        at.CalcolaTempoTotale(Gara)
        If Gara.TipoGara = TypeGara.Staffetta Then ImpostaTempiStaffetta(at, Nothing, False)
    End Sub

    ''' <summary>
    ''' A radio punch of the clock; a further passage at the same control goes under the next key
    ''' (the passage in the high 16 bits), a repeated one is kept once.
    ''' </summary>
    Public Sub CaricaRadioTime(punto As Integer, card As Integer, tempo As String)
        Dim at = Gara.GetAtletaFromCallero(card)
        If at Is Nothing Then Return
        Dim ts = Engine.Utils.Instance.StringToTs(tempo)
        Dim chiave = punto
        While at.PuntiRadio.ContainsKey(chiave) AndAlso at.PuntiRadio(chiave) <> ts
            chiave += 65536
        End While
        at.PuntiRadio(chiave) = ts
        at.CalcolaTempiRelativiPuntiRadio(Gara)
    End Sub

    ''' <summary>
    ''' A start punch: the athlete is in the race, and starts then unless the race starts from
    ''' the grid.
    ''' </summary>
    Public Function ImportaTempoStart(data As StartData) As ErroreImport
        Dim at = Gara.GetAtletaFromCallero(data.Card)
        If at Is Nothing Then Return NonTrovata(data.Card)
        at.TempoPartenzaSportIdent = data.Tempo
        If Gara.TipoTempoPartenza <> TypePartenza.Griglia Then at.TempoPartenza = Relativo(data.Tempo, Gara.TempoPartenza)
        If at.Situazione = TypeSituazione.PAR OrElse at.Situazione = TypeSituazione.NPA Then at.Situazione = TypeSituazione.GAR
        at.CalcolaTempoTotale(Gara)
        Return New ErroreImport(TipoErrore.Info, LM.T("Pettorale {0}: partenza {1}", at.Pettorale, Engine.Utils.Instance.TsToString(at.TempoPartenza)), at)
    End Function

    ''' <summary>
    ''' A punch of the clear or check station, kept as the time of the clock.
    ''' </summary>
    Public Function ImportaTempoGenerico(data As StartData, tipo As WebCallbackType) As ErroreImport
        Dim at = Gara.GetAtletaFromCallero(data.Card)
        If at Is Nothing Then Return NonTrovata(data.Card)
        If tipo = WebCallbackType.CardClear Then at.TempoClear = data.Tempo Else at.TempoCheck = data.Tempo
        Return New ErroreImport(TipoErrore.Info, LM.T("Pettorale {0}: {1} {2}", at.Pettorale, tipo, Engine.Utils.Instance.TsToString(data.Tempo)), at)
    End Function

#End Region

End Class
