Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Helpers
Imports SourceGrid.Cells

Partial Public Class ExpPDF

#Region "Griglie"

    ''' <summary>
    ''' The line and the time of a start minute of the grid by minutes (with the race start added
    ''' when the start is printed as absolute); y moves down two rows.
    ''' </summary>
    Private Sub RigaMinuto(doc As clsPDFCreator, tempo As TimeSpan, ByRef y As Single, g As DatiGara)
        PDF.TracciaRiga(doc, 1.4, y + 0.3, 19.6, 0.05)
        If MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto Then tempo = tempo.Add(g.TempoPartenza)
        y -= 0.4
        Scrivi(doc, 1.5, y, Engine.Utils.Instance.TsToString(tempo), 11, , "Fnt6")
        y -= 0.4
    End Sub

    ''' <summary>
    ''' A start minute of the grid by minutes followed by its column titles at the new y; the
    ''' places follow StampaAtletaGrigliaMinuti.
    ''' </summary>
    Private Sub IntestazioneGriglia2(doc As clsPDFCreator, tempo As TimeSpan, ByRef y As Single, stampaPercorso As Boolean, g As DatiGara)
        RigaMinuto(doc, tempo, y, g)
        PDF.TestateColonne(doc, y, {1.6, 3, 4.8, 9.8}, "Pett.", "Callero", "Nome", "Società")
        If MyEngine.Instance.Opzioni.StampaGrigliaCard2 Then
            PDF.TestateColonne(doc, y, {13.8, 15.8}, "Categoria", "Backup")
        ElseIf stampaPercorso Then
            PDF.TestateColonne(doc, y, {13.8, 15.8}, "Categoria", "Percorso")
        Else
            PDF.TestataColonna(doc, 14.8, y, "Categoria")
        End If
        Dim l As Single = IIf(stampaPercorso, 0.5, 0)
        PDF.TestateColonne(doc, y, {17.8 + l, 18.4 + l, 19 + l}, "PA", "NP", "MO")
    End Sub

    ''' <summary>
    ''' The start list of a merged category, like CreaGrigliaPDFCategoria.
    ''' </summary>
    Private Sub CreaGrigliaPDFCategoriaAccorpata(doc As clsPDFCreator, categoria As DatiCategoriaAccorpata, ByRef y As Single, ByRef cambioPagina As Boolean, dataStampa As Date, stampaVacanti As Boolean)
        Dim assoluto = MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto
        Dim iscritti = Prints.STD.StdPdf.Instance.GetIscritti(categoria, stampaVacanti)
        StampaBlocco(doc, LMP.T("GRIGLIA DI PARTENZA"), dataStampa, y, cambioPagina,
            Sub(yy) PDF.AggiungiIntestazioneCategoria(doc, yy, categoria.Nome, iscritti:=iscritti), Continua(categoria.Nome),
            Sub(yy) PDF.IntestazioneGrigliaCategorie(doc, yy),
            Gara.OrdinaTempiGriglia(categoria).Where(Function(a) stampaVacanti OrElse Not a.Vacante),
            Function(atl, yy)
                Scrivi(doc, 1.6, yy, atl.Pettorale.ToString)
                ScriviDestra(doc, 3.8, yy, atl.CalleRo.ToString)
                Scrivi(doc, 4.1, yy, PDF.TroncaStringa(doc, atl.GetNome(), 5.4))
                PDF.StampaData(doc, atl, 9.7, yy, False, "Fnt1", 10)
                Scrivi(doc, 11.1, yy, PDF.TroncaStringa(doc, Trim(atl.Societa), 5.7))
                PDF.StampaNazione(doc, atl, 17.3, yy)
                Scrivi(doc, 18, yy, Prints.STD.StdPdf.Instance.GetTempoPartenza(atl, assoluto, False))
                Return yy - 0.4
            End Function)
    End Sub

    ''' <summary>
    ''' The cells of a SourceGrid grid, each 2 cm wide, a row every 0.3 cm from (x, y) down; rows
    ''' that do not fit go on from 27 one cell to the right.
    ''' </summary>
    Private Sub DrawGrid(doc As clsPDFCreator, grid As SourceGrid.Grid, x As Single, y As Single)
        For r = 0 To grid.RowsCount - 1
            Dim c = 0
            Do While c < grid.ColumnsCount AndAlso grid(r, c) IsNot Nothing
                DrawCell(doc, grid(r, c), x + c * 2, y)
                c += 1
            Loop
            y -= 0.3
            If y < 2 Then
                x += 2
                y = 27
            End If
        Next
    End Sub

    ''' <summary>
    ''' A grid cell as a 2 x 0.3 cm box centred on x with its value.
    ''' </summary>
    Private Sub DrawCell(doc As clsPDFCreator, cella As ICell, x As Single, y As Single)
        doc.SetLineWidth(0.025)
        doc.SetColorStroke(RGB(192, 192, 192))
        doc.Rectangle(x - 1, y - 0.1, 2, 0.3, clsPDFCreator.pdfPathOptions.Stroked)
        doc.DrawText(x, y, PDF.TroncaStringa(doc, String.Format("{0}", cella.Value), "Fnt1", 7, 2), "Fnt1", 7, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
    End Sub

#End Region

#Region "Etichette"

    Private Sub EtichettaPiccola(doc As clsPDFCreator, atleta As DatiAtleta, x As Single, y As Single, larghezza As Single, Optional stampaTempo As Boolean = True, Optional stampaPercorso As Boolean = False)
        Etichetta(doc, atleta, x, y, larghezza, 20, 8, 10, stampaTempo, stampaPercorso)
    End Sub

    Private Sub EtichettaGrande(doc As clsPDFCreator, atleta As DatiAtleta, x As Single, y As Single, larghezza As Single, Optional stampaPercorso As Boolean = False)
        Etichetta(doc, atleta, x, y, larghezza, 25, 12, 16, True, stampaPercorso)
    End Sub

    ''' <summary>
    ''' A bib label with its top-left corner x, y mm from the top-left of the page: bar code and
    ''' bib, name, club, card with category (and course), and the start time.
    ''' </summary>
    Private Sub Etichetta(doc As clsPDFCreator, atleta As DatiAtleta, x As Single, y As Single, larghezza As Single,
                          sizeBarcode As Single, sizeNome As Single, sizeTempo As Single, stampaTempo As Boolean, stampaPercorso As Boolean)
        x /= 10
        y = 29.7 - y / 10
        doc.DrawText(x, y, String.Format("*{0:D4}*", atleta.Pettorale), "fntBarcode", sizeBarcode, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
        doc.DrawText(x + 3.4, y, String.Format("{0:D4}", atleta.GetPettorale(Gara)), "fntVerdana", sizeBarcode, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
        Dim righe As New List(Of String) From {atleta.GetNome(), String.Format("{0:D4} - {1}", atleta.CodiceSocieta, atleta.Societa),
                                               atleta.CalleRo & "   " & atleta.Categoria & IIf(stampaPercorso, " - " & atleta.Percorso, "")}
        For Each testo In righe
            y -= 0.4
            doc.DrawText(x, y, PDF.TroncaStringa(doc, testo, "fntVerdana", sizeNome, larghezza), "fntVerdana", sizeNome, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
        Next
        If stampaTempo Then doc.DrawText(x, y - 0.5, TestoPartenza(atleta), "fntVerdana", sizeTempo, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
    End Sub

    Private Function TestoPartenza(atleta As DatiAtleta) As String
        Dim t = atleta.TempoPartenza
        If MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto Then t += Gara.TempoPartenza
        Return LMP.T("Part: {0}", Engine.Utils.Instance.TsToString(t))
    End Function

    ''' <summary>
    ''' A start card x, y mm from the top-left of the page: the card background, the QR code of the
    ''' bib, a label without start time, the start time and the foot line.
    ''' </summary>
    Private Sub Cartellino(doc As clsPDFCreator, atleta As DatiAtleta, x As Single, y As Single, stampaQR As Boolean)
        Dim xc = x / 10, yc = 29.7 - y / 10
        doc.DrawImg("ImgCartellino", xc, yc, 17, 8.2)
        If stampaQR Then doc.DrawImg(String.Format("QR{0}", atleta.Pettorale), xc + 0.4, yc - 0.4, 2.5, 2.5)
        Etichetta(doc, atleta, x + 40, y + 60, 5.9, 20, 8, 10, False, False)
        doc.DrawText(xc + 10.5, yc - 7.6, TestoPartenza(atleta), "fntVerdana", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
        doc.DrawText(xc, yc - 8.4, "evnovo.it", "fntVerdana", 7, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
    End Sub

    ''' <summary>
    ''' A bib for MTBO on half an A4 page (posizione 0 the upper half) or on a whole A5 page:
    ''' background, number, name, header, start time, club code along the right side and bar code,
    ''' each as StampaPettorale says, in the fonts the caller loaded.
    ''' </summary>
    Private Sub NumeroMTBO(doc As clsPDFCreator, posizione As Byte, opzioni As StampaPettorale, atleta As DatiAtleta)
        Dim a5 = doc.PaperSize = clsPDFCreator.pdfPaperSize.pdfUser
        Dim altezza As Single = IIf(a5, doc.PaperHeight, 14.85)
        Dim cima As Single = IIf(a5, doc.PaperHeight, 29.7 - posizione * 14.85)
        Dim xc As Single = IIf(a5, doc.PaperWidth / 2, 10.5)
        Dim yc = cima - altezza / 2
        If opzioni.stampaSfondo Then doc.DrawImg("ImgSfondo", 0, cima, xc * 2, altezza)
        If opzioni.stampaNumero Then Centro(doc, xc, yc, atleta.GetPettorale(Gara), "fntNumero", opzioni.IntDimCarNumero)
        If opzioni.stampaNome Then Centro(doc, xc, yc + 3, atleta.GetNome(), "fntNome", opzioni.IntDimCarNome)
        If opzioni.stampaIntestazione Then Centro(doc, xc, yc - 3.5, opzioni.Intestazione, "fntIntestazione", opzioni.IntDimCarIntestazione)
        If opzioni.stampaTempo Then Centro(doc, xc, yc + 4, "Partenza: " & Engine.Utils.Instance.TsToString(atleta.TempoPartenza), "fntTempo", opzioni.IntDimCarTempo)
        If opzioni.stampaCodiceSocieta Then
            Dim codice = IIf(opzioni.stampaNazioneSocieta, String.Format("{0}-{1:D4}", atleta.NazioneSocieta, atleta.CodiceSocieta), String.Format("{0:D4}", atleta.CodiceSocieta))
            ' Along the right edge, reading downwards.
            doc.DrawText(xc * 2 - IIf(opzioni.stampaNazioneSocieta, 1.6, 0.7), yc, codice, "fntArial", 14, clsPDFCreator.pdfTextAlign.pdfCenter, -90)
        End If
        If opzioni.stampaBarCode Then Centro(doc, xc, cima - altezza + 0.5, String.Format("*{0}*", atleta.Pettorale), "fntBarcode", opzioni.IntDimCarBarcode)
    End Sub

    ''' <summary>
    ''' Text centred on (x, y) both ways.
    ''' </summary>
    Private Sub Centro(doc As clsPDFCreator, x As Single, y As Single, testo As String, font As String, size As Single)
        If String.IsNullOrEmpty(testo) OrElse size <= 0 Then Return
        doc.DrawText(x, y - size * 0.0353 / 3, testo, font, size, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
    End Sub

#End Region

#Region "Statistiche e cronologico"

    ''' <summary>
    ''' A row of the statistics: entries, free places and the count of each status of the
    ''' category, or of the whole race (TOTALE) when cat is Nothing.
    ''' </summary>
    Private Sub StampaStatisticheCat(doc As clsPDFCreator, cat As DatiCategoria, y As Single)
        Dim atleti = 0, liberi = 0
        Dim stat = Helpers.Instance.GetStatistiche(cat, atleti, liberi)
        If cat Is Nothing Then
            Scrivi(doc, 2, y, LMP.T("TOTALE"), 12, , "Fnt6")
        Else
            Scrivi(doc, 2, y, PDF.TroncaStringa(doc, cat.Nome, "Fnt6", 10, 3), 10, , "Fnt6")
        End If
        ScriviDestra(doc, 6, y, atleti.ToString)
        ScriviDestra(doc, 7, y, liberi.ToString)
        Dim x As Single = 8.1
        For Each s In {TypeSituazione.PAR, TypeSituazione.CLA, TypeSituazione.FTM, TypeSituazione.ERR, TypeSituazione.MAN, TypeSituazione.RIT, TypeSituazione.SQU, TypeSituazione.DIS, TypeSituazione.GAR, TypeSituazione.NPA}
            ScriviDestra(doc, x, y, stat(s).ToString)
            x += 1.1
        Next
    End Sub

    ''' <summary>
    ''' Opens a page of the course statistics when one is due.
    ''' </summary>
    Private Sub PaginaStatistiche(doc As clsPDFCreator, ByRef nuovaPagina As Boolean, dataStampa As Date)
        If Not nuovaPagina Then Return
        doc.BeginPage()
        PDF.AggiungiNumeroPagina(doc)
        PDF.AggiungiIntestazione(doc, LMP.T("STATISTICHE CATEGORIE-PERCORSI"), Gara, dataStampa)
        nuovaPagina = False
    End Sub

    ''' <summary>
    ''' Moves to the next column (x, in cm) under 3.5 cm, and to a new page after three columns.
    ''' </summary>
    Private Function ColonnaStatistiche(doc As clsPDFCreator, ByRef y As Single, ByRef x As Integer, ByRef nuovaPagina As Boolean) As Boolean
        If y >= 3.5 Then Return False
        x += STAT_COL_WIDTH
        If x >= 20.4 Then
            x = 0
            doc.EndPage()
            nuovaPagina = True
        End If
        y = 25.6
        Return True
    End Function

    ''' <summary>
    ''' Entries and free places of each category (or course) in columns 6.8 cm wide from x, with
    ''' their total.
    ''' </summary>
    Private Sub StampaStatistichePercorsi(doc As clsPDFCreator, stampaPercorsi As Boolean, ByRef nuovaPagina As Boolean, stat As Dictionary(Of String, StatCategoria), dataStampa As Date, ByRef x As Integer)
        Dim y As Single = 25.6
        Dim testata = True
        Dim atleti = 0, vacanti = 0
        For Each s In stat.Values
            PaginaStatistiche(doc, nuovaPagina, dataStampa)
            If testata Then
                y = 25.6
                Scrivi(doc, STAT_POS_NAME + x, y, LMP.T(IIf(stampaPercorsi, "Percorso", "Categoria")), 8, , "Fnt6")
                Scrivi(doc, 4.5 + x, y, LMP.T("Atleti"), 8, , "Fnt6")
                Scrivi(doc, 5.7 + x, y, LMP.T("Liberi"), 8, , "Fnt6")
                y -= 0.4
                testata = False
            End If
            RigaStatistica(doc, x, y, s.Nome, s.Atleti, s.Vacanti, "Fnt1")
            atleti += s.Atleti
            vacanti += s.Vacanti
            y -= 0.4
            testata = ColonnaStatistiche(doc, y, x, nuovaPagina)
        Next
        PaginaStatistiche(doc, nuovaPagina, dataStampa)
        RigaStatistica(doc, x, y - 0.2, LMP.T("Totale"), atleti, vacanti, "Fnt6")
    End Sub

    ''' <summary>
    ''' For races with several courses: each category with its total, then a row for each of its
    ''' courses, in columns as StampaStatistichePercorsi.
    ''' </summary>
    Private Sub StampaStatisticheCategoriaStaffetta(doc As clsPDFCreator, ByRef nuovaPagina As Boolean, categorie As Dictionary(Of String, StatCategoria), dataStampa As Date, ByRef x As Integer)
        Dim y As Single = 25.6
        Dim atleti = 0, vacanti = 0
        For Each cat In categorie.Values
            PaginaStatistiche(doc, nuovaPagina, dataStampa)
            Scrivi(doc, STAT_POS_NAME + x, y, PDF.TroncaStringa(doc, LMP.T("Categoria:") & " " & cat.Nome, "Fnt6", 10, 5), 10, , "Fnt6")
            y -= 0.3
            Scrivi(doc, STAT_POS_NAME + x, y, LMP.T("Percorso"), 8, , "Fnt6")
            Scrivi(doc, 4.7 + x, y, LMP.T("Atleti"), 8, , "Fnt6")
            Scrivi(doc, 5.7 + x, y, LMP.T("Liberi"), 8, , "Fnt6")
            y -= 0.4
            RigaStatistica(doc, x, y, LMP.T("Totale"), cat.Atleti, cat.Vacanti, "Fnt6")
            y -= 0.3
            atleti += cat.Atleti
            vacanti += cat.Vacanti
            For Each percorso In cat.Percorsi.Values
                PaginaStatistiche(doc, nuovaPagina, dataStampa)
                RigaStatistica(doc, x, y, percorso.Nome, percorso.Atleti, percorso.Vacanti, "Fnt1")
                y -= 0.3
                ColonnaStatistiche(doc, y, x, nuovaPagina)
            Next
            y -= 0.4
            ColonnaStatistiche(doc, y, x, nuovaPagina)
        Next
        PaginaStatistiche(doc, nuovaPagina, dataStampa)
        RigaStatistica(doc, x, y - 0.3, LMP.T("Tot. Gara"), atleti, vacanti, "Fnt6")
    End Sub

    Private Sub RigaStatistica(doc As clsPDFCreator, x As Integer, y As Single, nome As String, atleti As Integer, vacanti As Integer, font As String)
        Scrivi(doc, STAT_POS_NAME + x, y, PDF.TroncaStringa(doc, nome, font, 10, 3.9), 10, , font)
        doc.DrawText(STAT_POS_ATLETA + x, y, atleti.ToString, font, 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
        doc.DrawText(STAT_POS_VACANT + x, y, vacanti.ToString, font, 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
    End Sub

    ''' <summary>
    ''' Page number, header and the column titles of the finish order, the columns chosen as the
    ''' list itself.
    ''' </summary>
    Private Sub StampaIntestazioneCronologico(doc As clsPDFCreator, pettorale As Boolean, nome As Boolean, societa As Boolean, stato As Boolean, dataStampa As Date)
        PDF.AggiungiNumeroPagina(doc)
        PDF.AggiungiIntestazione(doc, LMP.T("CRONOLOGICO"), Gara, dataStampa)
        Dim x As Single = 2
        PDF.TestataColonna(doc, x, 25.6, "Prog.")
        x += 2
        PDF.TestataColonna(doc, x, 25.6, "Tempo")
        x += 2
        For Each c In {New KeyValuePair(Of Boolean, String)(pettorale, "Pett."), New KeyValuePair(Of Boolean, String)(nome, "Nome"),
                       New KeyValuePair(Of Boolean, String)(societa, "Società"), New KeyValuePair(Of Boolean, String)(stato, "Stato")}
            If Not c.Key Then Continue For
            PDF.TestataColonna(doc, x, 25.6, c.Value)
            x += IIf(c.Value = "Pett.", 2, 4)
        Next
    End Sub

#End Region

#Region "Classifiche di squadra e multidays"

    ''' <summary>
    ''' The score team ranking of a category: each team with its place, members and the boxes of
    ''' the course's controls, crossed where the team did not punch them.
    ''' </summary>
    Private Sub ClassificaScoreTeamCategoria(doc As clsPDFCreator, categoria As DatiCategoria, ByRef y As Single, ByRef cambioPagina As Boolean, dataStampa As Date, intestazione As String)
        Dim p = Gara.GetPercorso(categoria)
        If p Is Nothing Then Return
        Dim punti = p.SequenzaPunti.Take(p.NumeroPunti).Distinct.OrderBy(Function(n) n).ToList
        Dim riserva = 2.5 + 0.4 * categoria.Frazionisti + 0.3 * Math.Ceiling(p.NumeroPunti / 63)
        StampaBlocco(doc, intestazione, dataStampa, y, cambioPagina,
            Sub(yy) IntestazioneCategoria(doc, yy, categoria, True), Continua(categoria.Nome),
            Sub(yy) PDF.TestateColonne(doc, yy, {3.2, 4.9, 8.9, 16.4, 17.7}, "Pett.", "Nome", "Naz", "Punti", "Tempo"),
            Gara.GetPosizioniScoreTeam(categoria),
            Function(sq, yy)
                Dim cla = sq.STSituazione = TypeSituazione.CLA
                TestaSquadra(doc, yy, IIf(cla AndAlso sq.NumeroAtleti >= categoria.Frazionisti, sq.Posizione.ToString, "--"), True, sq.Pettorale, sq.Nome,
                             IIf(cla, Engine.Utils.Instance.TsToString(sq.STTempo), Helpers.Instance.GetDescrizioneStato(sq.STSituazione)))
                doc.DrawText(17.5, yy, sq.STPunti.ToString, "Fnt6", 12, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                yy -= 0.4
                Dim n = 0
                For Each a In sq.GetAtleti()
                    n += 1
                    MembroSquadra(doc, yy, n, a, 6.5, 9.2, 11, STAT_POS_ATLETA)
                    If a.Situazione = TypeSituazione.CLA Then
                        ScriviDestra(doc, 17.5, yy, a.PuntiTotali.ToString)
                        Scrivi(doc, 17.9, yy, Engine.Utils.Instance.TsToString(a.TempoTotale))
                        If a.SubJudice Then Scrivi(doc, 15, yy, "*SJ")
                    Else
                        Scrivi(doc, 17.9, yy, Helpers.Instance.GetDescrizioneStato(a.Situazione))
                    End If
                    yy -= 0.4
                Next
                yy = RigheVuote(doc, yy, n, categoria.Frazionisti)
                Dim x As Single = 1
                doc.SetLineWidth(0.01)
                For Each punto In punti
                    Dim fatto = If(p.MeetingPoints.Contains(punto), sq.CheckMeetingPoint(punto, Gara), sq.PuntoPunzonato(punto))
                    doc.SetColorStroke(RGB(0, 0, 0))
                    doc.Rectangle(x - 0.15, yy - 0.05, 0.3, 0.3, clsPDFCreator.pdfPathOptions.Stroked)
                    If Not fatto Then
                        doc.MoveTo(x - 0.15, yy - 0.05) : doc.LineTo(x + 0.15, yy + 0.25, clsPDFCreator.pdfPathOptions.Stroked)
                        doc.MoveTo(x - 0.15, yy + 0.25) : doc.LineTo(x + 0.15, yy - 0.05, clsPDFCreator.pdfPathOptions.Stroked)
                    End If
                    doc.DrawText(x, yy + 0.03, punto.ToString, "Fnt1", 5, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
                    x += 0.3
                    If x > 20 Then
                        x = 1
                        yy -= 0.3
                    End If
                Next
                yy -= 0.5
                Return IIf(yy - riserva < 2, 0, yy)
            End Function)
    End Sub

    ''' <summary>
    ''' The ISF team ranking of a category; complete adds each member with the results of both
    ''' races.
    ''' </summary>
    Private Sub ClassificaIsfCategoria(doc As clsPDFCreator, categoria As DatiCategoria, ByRef y As Single, ByRef cambioPagina As Boolean, dataStampa As Date, intestazione As String,
                                       isf As TeamISF, tipo As ClassificaISF, completa As Boolean)
        Dim riserva = 2.5 + IIf(completa, 0.4 * categoria.Frazionisti, 0)
        StampaBlocco(doc, intestazione, dataStampa, y, cambioPagina,
            Sub(yy) IntestazioneCategoria(doc, yy, categoria, True), Continua(categoria.Nome),
            Sub(yy)
                PDF.TestateColonne(doc, yy, {3.2, 4.9, 8.7, 9.7}, "Pett.", "Nome", "Anno", "Naz")
                If completa Then
                    Scrivi(doc, 15.2, yy, LMP.T("Gara") & "1", 10, , "Fnt6")
                    Scrivi(doc, 17.7, yy, LMP.T("Gara") & "2", 10, , "Fnt6")
                Else
                    PDF.TestataColonna(doc, 17.7, yy, "Tempo")
                End If
            End Sub,
            If(isf.GetClassifica(categoria.Nome, tipo), New List(Of DatiTeamISF)),
            Function(dt, yy)
                TestaSquadra(doc, yy, IIf(dt.Incompleto, "--", dt.Posizione.ToString), completa, dt.Pettorale, dt.Nome,
                             IIf(dt.Incompleto, "--:--:--", Engine.Utils.Instance.TsToString(dt.Tempo)))
                yy -= 0.4
                If completa AndAlso dt.GetAtleti() IsNot Nothing Then
                    Dim n = 0
                    For Each a In dt.GetAtleti()
                        n += 1
                        MembroSquadra(doc, yy, n, a, 3.7, 9.6, 10.4, 4.8)
                        If a.Data.Year > 1900 Then Scrivi(doc, 8.7, yy, a.Data.Year.ToString)
                        TempoISF(doc, dt.GetAtletaGara1(a), yy, 15.4)
                        TempoISF(doc, dt.GetAtletaGara2(a), yy, 17.9)
                        yy -= 0.4
                    Next
                    yy = RigheVuote(doc, yy, n, categoria.Frazionisti) - 0.5
                End If
                Return IIf(yy - riserva < 2, 0, yy)
            End Function)
    End Sub

    Private Sub TempoISF(doc As clsPDFCreator, atleta As DatiAtleta, y As Single, x As Single)
        If atleta Is Nothing Then Return
        If atleta.Situazione <> TypeSituazione.CLA Then
            Scrivi(doc, x, y, Helpers.Instance.GetDescrizioneStato(atleta.Situazione))
        Else
            ' The better of the two times is in bold.
            Dim migliore = atleta.MyData.ContainsKey("isf.best") AndAlso CBool(atleta.MyData("isf.best"))
            Scrivi(doc, x, y, Engine.Utils.Instance.TsToString(atleta.TempoTotale), 10, , IIf(migliore, "Fnt6", "Fnt1"))
        End If
    End Sub

    ''' <summary>
    ''' The first line of a team: a rule above, the place (large and below the line when the
    ''' members follow), the team's number, name and time.
    ''' </summary>
    Private Sub TestaSquadra(doc As clsPDFCreator, y As Single, posizione As String, grande As Boolean, pettorale As Integer, nome As String, tempo As String)
        If grande Then
            PDF.TracciaRiga(doc, 1, y + 0.35, 20, 0.025)
            doc.DrawText(2.2, y - 0.6, posizione, "Fnt6", 18, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
        Else
            doc.DrawText(2.2, y, posizione, "Fnt6", 12, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
        End If
        Scrivi(doc, 2.8, y, String.Format("N°: {0}", pettorale), 12, , "Fnt6")
        Scrivi(doc, 5, y, PDF.TroncaStringa(doc, nome, "Fnt6", 12, 5.9), 12, , "Fnt6")
        Scrivi(doc, 17.8, y, tempo, 12, , "Fnt6")
    End Sub

    Private Sub MembroSquadra(doc As clsPDFCreator, y As Single, n As Integer, a As DatiAtleta, nomeMax As Single, xNaz As Single, xSoc As Single, socMax As Single)
        ScriviDestra(doc, 3, y, n.ToString)
        ScriviDestra(doc, 4, y, a.Pettorale.ToString)
        Scrivi(doc, 5, y, PDF.TroncaStringa(doc, a.GetNome(), nomeMax))
        PDF.StampaNazione(doc, a, xNaz, y)
        Scrivi(doc, xSoc, y, PDF.TroncaStringa(doc, String.Format("{0:D4} - {1}", a.CodiceSocieta, a.Societa), socMax))
    End Sub

    ''' <summary>
    ''' Numbered empty rows up to the number of legs, so that every team takes the same room.
    ''' </summary>
    Private Function RigheVuote(doc As clsPDFCreator, y As Single, n As Integer, frazionisti As Integer) As Single
        For i = n + 1 To frazionisti
            ScriviDestra(doc, 3, y, i.ToString)
            y -= 0.4
        Next
        Return y
    End Function

    ''' <summary>
    ''' The multi-day podium of a category: with a main race its podium positions with total and
    ''' gap from the first (a runner with too few classified days has no place), else the ranking
    ''' of the race.
    ''' </summary>
    Private Sub ExpPDFPodioCategoriaMD(doc As clsPDFCreator, categoria As DatiCategoria, ByRef y As Single, dataStampa As Date, classificaPunti As Boolean)
        If y - 1.2 < 3 Then NuovaPagina(doc, LMP.T("PODIO MULTIDAYS"), dataStampa, y)
        Dim main = GaraMain
        Scrivi(doc, 2, y, LMP.T("Categoria") & ": " & Trim(categoria.Nome), 10, , "Fnt6")
        y -= 0.6
        Dim cambioPagina = False
        If main Is Nothing Then
            CreaPDFClassificaCategoria(doc, Gara.GetPosizioni(categoria, classificaPunti), categoria, "", y, cambioPagina, dataStampa, False, classificaPunti)
            Return
        End If
        Dim valide = MyEngine.Instance.Progetto.Gare.Where(Function(g) g.StatoGara >= TypeStatoGara.GaraChiusa AndAlso g.ClassificaMD).Count - main.GareScarto
        Dim decimi = MyEngine.Instance.Opzioni.StampaDecimi
        Dim primo As DatiAtleta = Nothing
        For Each atl In main.GetPosizioniMD(categoria, classificaPunti)
            If primo Is Nothing Then primo = atl
            If atl.Posizione > MyEngine.Instance.Opzioni.PosizioniPodio Then Continue For
            If y - 0.4 < 2 Then
                NuovaPagina(doc, LMP.T("PODIO MULTIDAYS"), dataStampa, y)
                Scrivi(doc, 2, y, Continua(categoria.Nome))
                y -= 0.6
            End If
            Dim classificato = atl.GareClassificato >= valide
            ScriviDestra(doc, 1.5, y, IIf(classificato, atl.Posizione.ToString, "-"))
            Scrivi(doc, 2, y, PDF.TroncaStringa(doc, atl.GetNome(), 5.4))
            PDF.StampaNazione(doc, atl, 7.6, y)
            Scrivi(doc, 8.2, y, If(atl.Nazione, ""), 8)
            Scrivi(doc, 9, y, PDF.TroncaStringa(doc, String.Format("{0}-{1:D4}  {2}", atl.NazioneSocieta, atl.CodiceSocieta, atl.Societa), "Fnt1", 8, 9), 8)
            If classificato Then
                If classificaPunti Then
                    Scrivi(doc, 18, y, Engine.Utils.Instance.FormatPunteggio(atl.Punti, Gara.TipoPunteggio))
                    If atl.Punti <> primo.Punti Then Scrivi(doc, 19.5, y - 0.1, Engine.Utils.Instance.FormatPunteggio(atl.Punti - primo.Punti, Gara.TipoPunteggio), 8)
                Else
                    Scrivi(doc, 18, y, Engine.Utils.Instance.TsToString(atl.TempoTotale, decimi), IIf(decimi, 8, 10))
                    If atl.TempoTotale <> primo.TempoTotale Then Scrivi(doc, 19.5, y - 0.1, "+" & Engine.Utils.Instance.TsToString(atl.TempoTotale - primo.TempoTotale, decimi), 8)
                End If
            End If
            y -= 0.4
        Next
        y -= 1.2
    End Sub

#End Region

End Class
