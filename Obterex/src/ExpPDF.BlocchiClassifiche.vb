Imports Obterex.Engine.Compare
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Partial Public Class ExpPDF

#Region "Testi e filtri comuni"

    ''' <summary>
    ''' The start note of a category header: none for an entry list, "Partenza Libera" for a
    ''' free-start category, else as GetPartenzaIntestazione.
    ''' </summary>
    Private Function GetPartenzaIntestazione(categoria As DatiCategoria, listaIscritti As Boolean) As String
        If listaIscritti Then Return ""
        If categoria.PartenzaLibera Then Return LMP.T("Partenza Libera")
        Return Prints.STD.StdPdf.Instance.GetPartenzaIntestazione()
    End Function

    ''' <summary>
    ''' Clubs with entries; in cutter order the list is dealt so that, three envelopes a page with
    ''' only the last page short, the cut stacks laid one on the other come out in order: the
    ''' envelope printed i-th sits in slot i Mod 3 of page i \ 3, and a slot that the last page
    ''' leaves empty is missing from its stack.
    ''' </summary>
    Friend Shared Function GetSocietaIscritte(g As DatiGara, ordineTaglierina As Boolean) As List(Of DatiSocieta)
        Dim societa = g.GetSocietaIscritte()
        If Not ordineTaglierina Then Return societa
        Dim pagine = (societa.Count + 2) \ 3
        Dim ultima = societa.Count - 3 * (pagine - 1)
        Return Enumerable.Range(0, societa.Count).Select(Function(i) societa((i Mod 3) * pagine - Math.Max(0, i Mod 3 - ultima) + i \ 3)).ToList()
    End Function

#End Region

#Region "Pagina e blocchi"

    Private Sub NuovaPagina(doc As clsPDFCreator, titolo As String, dataStampa As Date, ByRef y As Single)
        doc.EndPage()
        doc.BeginPage()
        PDF.AggiungiNumeroPagina(doc)
        PDF.AggiungiIntestazione(doc, titolo, Gara, dataStampa)
        y = 25.6
    End Sub

    Private Sub Scrivi(doc As clsPDFCreator, x As Single, y As Single, testo As String, Optional size As Single = 10,
                       Optional align As clsPDFCreator.pdfTextAlign = clsPDFCreator.pdfTextAlign.pdfAlignLeft, Optional font As String = "Fnt1")
        doc.DrawText(x, y, testo, font, size, align, 0)
    End Sub

    Private Sub ScriviDestra(doc As clsPDFCreator, x As Single, y As Single, testo As String, Optional size As Single = 10)
        doc.DrawText(x, y, testo, "Fnt1", size, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
    End Sub

    ''' <summary>
    ''' One block (a category, a club) of a list as the ExpPDF prints lay it out: a new page when
    ''' less than 1.2 cm is left, the block title, 0.8 lower the column titles, then a row per item;
    ''' riga writes an item at y and returns the y of the next row. After a page break the
    ''' continuation line and the column titles come again. The block ends 0.8 lower.
    ''' </summary>
    Private Sub StampaBlocco(Of T)(doc As clsPDFCreator, titolo As String, dataStampa As Date, ByRef y As Single, ByRef cambioPagina As Boolean,
                                   intestazione As Action(Of Single), continua As String, colonne As Action(Of Single),
                                   elementi As IEnumerable(Of T), riga As Func(Of T, Single, Single), Optional spazio As Single = 1.2)
        If y - spazio < 2 Then NuovaPagina(doc, titolo, dataStampa, y)
        intestazione(y)
        y -= 0.8
        colonne(y)
        y -= 0.4
        For Each e In elementi
            If cambioPagina Then
                Scrivi(doc, 2, y, continua, 14)
                y -= 0.8
                colonne(y)
                y -= 0.4
                cambioPagina = False
            End If
            y = riga(e, y)
            If y < 2 Then
                cambioPagina = True
                NuovaPagina(doc, titolo, dataStampa, y)
            End If
        Next
        cambioPagina = False
        y -= 0.8
    End Sub

    Private Function Continua(categoria As String) As String
        Return LMP.T("...Categoria:") & " " & Trim(categoria)
    End Function

    ''' <summary>
    ''' Position, or "-" unless classified with a position; a "*" marks sub judice.
    ''' </summary>
    Private Function TestoPosizione(atl As DatiAtleta, Optional situazione As Boolean = False) As String
        If atl.Situazione = TypeSituazione.CLA AndAlso atl.Posizione <> 0 Then Return atl.Posizione & IIf(atl.SubJudice, "*", "")
        Return IIf(situazione, Helpers.Instance.GetSituazione(atl.Situazione), "-")
    End Function

    Private Function TempoOStato(atl As DatiAtleta) As String
        If atl.Situazione = TypeSituazione.CLA OrElse (atl.Posizione = 0 AndAlso atl.TempoTotale.TotalSeconds > 0) Then
            Return Engine.Utils.Instance.TsToString(atl.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi)
        End If
        If atl.Posizione = 0 Then Return "--:--:--"
        Return Helpers.Instance.GetDescrizioneStato(atl.Situazione)
    End Function

    ''' <summary>
    ''' Athletes of a cancelled (not classified) category, or of a Ludico one, are listed by name
    ''' with no position.
    ''' </summary>
    Private Function SenzaPosizioni(categoria As ICategoria, atleti As List(Of DatiAtleta), ludico As Boolean) As Boolean
        If Not ((categoria.Annullata AndAlso categoria.AnnullataNC) OrElse ludico) Then Return False
        atleti.Sort(New OrdinaPerNome())
        For Each a In atleti
            a.Posizione = 0
        Next
        Return True
    End Function

    Private Function Podio(atleti As List(Of DatiAtleta), stampaPodio As Boolean) As IEnumerable(Of DatiAtleta)
        If Not stampaPodio Then Return atleti
        Return atleti.Where(Function(a) a.Posizione > 0 AndAlso a.Posizione <= MyEngine.Instance.Opzioni.PosizioniPodio)
    End Function

    Private Sub IntestazioneCategoria(doc As clsPDFCreator, y As Single, categoria As ICategoria, stampaDati As Boolean, Optional statistiche As String = "")
        PDF.AggiungiIntestazioneCategoria(doc, y, categoria.Nome, statistiche, IIf(categoria.Annullata, categoria.TestoAnnullata, ""),
                                          IIf(categoria.Annullata, categoria.MotivoAnnullata, ""), stampaDati, "")
    End Sub

#End Region

#Region "Classifiche per categoria"

    Private Sub CreaPDFClassificaCategoriaScore(doc As clsPDFCreator, categoria As DatiCategoria, ByRef y As Single, ByRef cambioPagina As Boolean, dataStampa As Date, stampaPodio As Boolean)
        Dim atleti = Gara.GetPosizioni(categoria, Helpers.Instance.MostraPunti)
        Dim zeroPunti = SenzaPosizioni(categoria, atleti, categoria.Ludico)
        Dim mostraPunti = Helpers.Instance.MostraPunti
        StampaBlocco(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(stampaPodio), dataStampa, y, cambioPagina,
            Sub(yy) IntestazioneCategoria(doc, yy, categoria, True), Continua(categoria.Nome),
            Sub(yy)
                PDF.TestateColonne(doc, yy, {1.5, 2.4}, "Pos.", "Nome")
                PDF.TestateColonne(doc, yy, {9.5, 13.9, 14.8, 15.8}, "Società", "Naz", "Score", "Tempo")
                If mostraPunti Then PDF.TestataColonna(doc, 18.2, yy, "Punti")
            End Sub,
            Podio(atleti, stampaPodio),
            Function(atl, yy)
                ScriviDestra(doc, 2.1, yy, TestoPosizione(atl).TrimEnd("*"c))
                Scrivi(doc, 2.5, yy, PDF.TroncaStringa(doc, atl.GetNome(), 5.5))
                PDF.StampaData(doc, atl, 8.2, yy, True, "Fnt1", 10)
                Scrivi(doc, 9.5, yy, PDF.TroncaStringa(doc, atl.Societa, 4.3))
                PDF.StampaNazione(doc, atl, 14.1, yy)
                If atl.Situazione = TypeSituazione.CLA Then ScriviDestra(doc, 15.6, yy, IIf(zeroPunti, 0, atl.PuntiTotali).ToString)
                Scrivi(doc, 15.9, yy, TempoOStato(atl), IIf(atl.Situazione = TypeSituazione.CLA OrElse atl.Posizione = 0, 10, 8))
                If Not mostraPunti Then
                    ScriviDestra(doc, 18.6, yy, "-")
                ElseIf Gara.TipoPunteggio = PunteggiType.GSS AndAlso atl.GSSIndividuale Then
                    ScriviDestra(doc, 18.6, yy, LMP.T("Ind."))
                Else
                    ScriviDestra(doc, 18.6, yy, IIf(atl.Punti > 0, atl.Punti.ToString, "-"))
                End If
                Return yy - 0.4
            End Function)
    End Sub

    Private Sub CreaPDFClassificaCategoriaTrail(doc As clsPDFCreator, categoria As ICategoria, ByRef y As Single, ByRef cambioPagina As Boolean, dataStampa As Date, stampaPodio As Boolean)
        Dim atleti As List(Of DatiAtleta) = Nothing
        Dim catOriginale = False
        If TypeOf categoria Is DatiCategoria Then atleti = Gara.GetPosizioniTrail(CType(categoria, DatiCategoria))
        If TypeOf categoria Is DatiCategoriaAccorpata Then
            atleti = Gara.GetPosizioniTrail(CType(categoria, DatiCategoriaAccorpata))
            catOriginale = CType(categoria, DatiCategoriaAccorpata).StampaNomeGriglie
        End If
        If atleti Is Nothing Then Return
        SenzaPosizioni(categoria, atleti, False)
        Dim modo = Gara.TrailMode
        Dim penalita = (modo = TrailMode.PreO OrElse modo = TrailMode.Sprint)
        StampaBlocco(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(stampaPodio), dataStampa, y, cambioPagina,
            Sub(yy) IntestazioneCategoria(doc, yy, categoria, False), Continua(categoria.Nome),
            Sub(yy)
                PDF.TestateColonne(doc, yy, {1.5, 2.4, 9.5, 13.9}, "Pos.", "Nome", "Società", "Naz")
                If penalita Then PDF.TestateColonne(doc, yy, {14.8, 16.2}, "Penalità", "Punti")
                PDF.TestataColonna(doc, 17.4, yy, "Tempo")
                If catOriginale Then PDF.TestataColonna(doc, 18.8, yy, "Cat.")
            End Sub,
            Podio(atleti, stampaPodio),
            Function(atl, yy)
                ScriviDestra(doc, 2.1, yy, TestoPosizione(atl, True).TrimEnd("*"c))
                Scrivi(doc, 2.5, yy, PDF.TroncaStringa(doc, atl.GetNome(), 5.5))
                PDF.StampaData(doc, atl, 8.2, yy, True, "Fnt1", 10)
                Scrivi(doc, 9.5, yy, PDF.TroncaStringa(doc, atl.Societa, 4.3))
                PDF.StampaNazione(doc, atl, 14.1, yy)
                If penalita Then
                    ScriviDestra(doc, 15.6, yy, atl.PenalitaTrail.ToString)
                    ScriviDestra(doc, 17, yy, atl.PunteggioTrail.ToString)
                End If
                If modo = TrailMode.Sprint Then
                    Dim ts = TimeSpan.FromMinutes(atl.TempoTrail)
                    ScriviDestra(doc, 18.4, yy, String.Format("{0}.{1:D2}", (ts.Days * 24 + ts.Hours) * 60 + ts.Minutes, ts.Seconds))
                    ScriviDestra(doc, 19.4, yy, String.Format("{0}%", atl.CompensazioneTrail * 100), 8)
                Else
                    ScriviDestra(doc, 18.4, yy, atl.TempoTrail.ToString)
                End If
                If catOriginale Then
                    Dim c = Gara.GetCategoria(atl.Categoria)
                    If c IsNot Nothing Then Scrivi(doc, 18.9, yy, c.NomeBreve, 8)
                End If
                Return yy - 0.4
            End Function)
    End Sub

    Private Sub CreaPDFClassificaCategoriaPursuit(doc As clsPDFCreator, categoria As DatiCategoria, ByRef y As Single, ByRef cambioPagina As Boolean, dataStampa As Date, stampaPodio As Boolean)
        Dim atleti = Gara.GetPosizioniPursuit(categoria)
        SenzaPosizioni(categoria, atleti, False)
        Dim decimi = MyEngine.Instance.Opzioni.StampaDecimi
        StampaBlocco(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(stampaPodio), dataStampa, y, cambioPagina,
            Sub(yy) IntestazioneCategoria(doc, yy, categoria, False), Continua(categoria.Nome),
            Sub(yy) PDF.TestateColonne(doc, yy, {1.5, 2.4, 8.5, 12.9, 14.2, 16.2, 18.2}, "Pos.", "Nome", "Società", "Naz", "Qualif.", "Finale", "Totale"),
            Podio(atleti, stampaPodio),
            Function(atl, yy)
                ' A qualification of 10 hours or more means none: no position and no pursuit time.
                Dim qualificato = atl.TempoQualificazione.Hours < 10
                ScriviDestra(doc, 2.1, yy, IIf(qualificato, TestoPosizione(atl, True).TrimEnd("*"c), "--"))
                Scrivi(doc, 2.5, yy, PDF.TroncaStringa(doc, atl.GetNome(), 4.5))
                PDF.StampaData(doc, atl, 7.2, yy, True, "Fnt1", 10)
                Scrivi(doc, 8.5, yy, PDF.TroncaStringa(doc, atl.Societa, "Fnt1", 8, 4.3), 8)
                PDF.StampaNazione(doc, atl, 13.1, yy)
                Dim cla = atl.Situazione = TypeSituazione.CLA
                Scrivi(doc, 14.3, yy, IIf(qualificato, Engine.Utils.Instance.TsToString(atl.TempoQualificazione, decimi), "--:--:--"))
                Scrivi(doc, 16.3, yy, IIf(cla, Engine.Utils.Instance.TsToString(atl.TempoTotale, decimi), "--:--:--"))
                If Not qualificato Then
                    Scrivi(doc, 18.3, yy, "--:--:--")
                ElseIf cla Then
                    Scrivi(doc, 18.3, yy, Engine.Utils.Instance.TsToString(atl.TempoPursuit, decimi))
                Else
                    Scrivi(doc, 18.3, yy, Helpers.Instance.GetDescrizioneStato(atl.Situazione), 8)
                End If
                Return yy - 0.4
            End Function)
    End Sub

    Private Sub CreaPDFClassificaCategoriaPuntoRadio(doc As clsPDFCreator, titolo As String, atleti As List(Of DatiAtleta), punto As PuntoRadioTemp, categoria As ICategoria,
                                                     ByRef y As Single, ByRef cambioPagina As Boolean, dataStampa As Date)
        Dim n = 0
        StampaBlocco(doc, titolo, dataStampa, y, cambioPagina,
            Sub(yy) Scrivi(doc, 2, yy, LMP.T("Categoria:") & " " & Trim(categoria.Nome), 14, , "Fnt6"), Continua(categoria.Nome),
            Sub(yy) IntestazioneTempo(doc, yy),
            atleti,
            Function(atl, yy)
                ' The place is the row number in the order of the list, not atleta.Posizione.
                n += 1
                Dim tempo As TimeSpan
                RigaTempo(doc, yy, n.ToString, atl, IIf(atl.PuntiRadioRelative.TryGetValue(punto.CodiceEx, tempo), tempo, TimeSpan.Zero))
                Return yy - 0.4
            End Function)
    End Sub

    Private Sub CreaPDFClassificaKnockout(doc As clsPDFCreator, titolo As String, atleti As List(Of DatiAtleta), categoria As DatiCategoria, ByRef y As Single, ByRef cambioPagina As Boolean, dataStampa As Date)
        StampaBlocco(doc, titolo, dataStampa, y, cambioPagina,
            Sub(yy) Scrivi(doc, 2, yy, LMP.T("Categoria:") & " " & Trim(categoria.Nome), 14, , "Fnt6"), Continua(categoria.Nome),
            Sub(yy) IntestazioneTempo(doc, yy),
            atleti,
            Function(atl, yy)
                RigaTempo(doc, yy, atl.PosizioneKO.ToString, atl, atl.TempoKO)
                Return yy - 0.4
            End Function)
    End Sub

    Private Sub IntestazioneTempo(doc As clsPDFCreator, y As Single)
        PDF.TestateColonne(doc, y, {1.4, 2.6}, "Pos.", "Nome")
        PDF.TestateColonne(doc, y, {9.1, 14.7, 15.6}, "Società", "Naz", "Tempo")
    End Sub

    ''' <summary>
    ''' A ranking row with one time; a time of zero or less prints as "--:--:--".
    ''' </summary>
    Private Sub RigaTempo(doc As clsPDFCreator, y As Single, posizione As String, atl As DatiAtleta, tempo As TimeSpan)
        ScriviDestra(doc, 2, y, posizione)
        Scrivi(doc, 2.6, y, PDF.TroncaStringa(doc, atl.GetNome(), 5))
        PDF.StampaData(doc, atl, 7.7, y, True, "Fnt1", 10)
        Scrivi(doc, 9.1, y, PDF.TroncaStringa(doc, Trim(atl.Societa), 5.1))
        PDF.StampaNazione(doc, atl, 14.8, y)
        Scrivi(doc, 15.6, y, IIf(tempo.TotalSeconds > 0, Engine.Utils.Instance.TsToString(tempo, MyEngine.Instance.Opzioni.StampaDecimi), "--:--:--"))
    End Sub

    ''' <summary>
    ''' The split ranking of a category: each athlete's row with his split table under it. With
    ''' include only those athletes print, and a category with none of them prints nothing.
    ''' </summary>
    Private Sub CreaPDFClassificaCategoriaSplint(doc As clsPDFCreator, categoria As DatiCategoria, ByRef y As Single, ByRef cambioPagina As Boolean, dataStampa As Date, Optional include As List(Of DatiAtleta) = Nothing)
        Dim score = Gara.TipoGara = TypeGara.Score
        Dim atleti = Gara.GetPosizioniSplit(categoria).Where(Function(a) include Is Nothing OrElse include.Contains(a)).ToList
        If include IsNot Nothing AndAlso atleti.Count = 0 Then Return
        Dim maxPunti = 10
        StampaBlocco(doc, LMP.T("CLASSIFICA"), dataStampa, y, cambioPagina,
            Sub(yy) IntestazioneCategoria(doc, yy, categoria, True), Continua(categoria.Nome),
            Sub(yy) PDF.IntestazioneClassificaSplint(doc, yy, score, False),
            atleti,
            Function(atl, yy)
                ScriviDestra(doc, 2.5, yy, IIf(atl.Situazione = TypeSituazione.CLA, atl.Posizione.ToString, "-"))
                Scrivi(doc, 3.6, yy, PDF.TroncaStringa(doc, atl.GetNome(), 6.5))
                Scrivi(doc, 10.1, yy, PDF.TroncaStringa(doc, atl.Societa, IIf(score, 4.8, 5.4)))
                If score Then ScriviDestra(doc, 15.5, yy, Helpers.Instance.FormatPunteggio(atl.PuntiTotali))
                Scrivi(doc, 16.1, yy, IIf(atl.Situazione = TypeSituazione.CLA, Engine.Utils.Instance.TsToString(atl.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), Helpers.Instance.GetDescrizioneStato(atl.Situazione)))
                yy = PDF.PDFTempiSplint(doc, atl, yy - 0.2) - 0.4
                ' Room for the next athlete's table: the most controls seen so far, at least 10.
                maxPunti = Math.Max(maxPunti, atl.NumeroPunti)
                Return IIf(yy - 0.6 * Exp.GetNumeroRighe(maxPunti) < 2.4, 0, yy)
            End Function, 4.8)
    End Sub

#End Region

#Region "Classifiche società"

    Private Sub IntestazioneClassificaSocieta(doc As clsPDFCreator, y As Single)
        PDF.TestateColonne(doc, y, {1.6, 3.6, 6.6}, "Pos.", "Codice", "Società")
        doc.DrawText(19.4, y, LMP.T("Punti"), "Fnt6", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
    End Sub

    ''' <summary>
    ''' Table lines of the club ranking from its column titles at y0 down to the row above y.
    ''' </summary>
    Private Sub CreaGrigliaClassificaSocieta(doc As clsPDFCreator, y As Single, y0 As Single)
        PDF.DisegnaGriglia(doc, {1.4, 3.4, 6.4, 17, 19.6}, y0 + 0.3, y + 0.3)
    End Sub

    ''' <summary>
    ''' Column titles of the multi-day club ranking: one column a day, folded in six when more.
    ''' </summary>
    Private Sub IntestazioneClassificaSocietaMD(doc As clsPDFCreator, y As Single, numGare As Integer)
        Scrivi(doc, 0.6, y, LMP.T("Pos."), 8)
        Scrivi(doc, 2, y, LMP.T("Società"), 8)
        For t = 0 To Math.Min(numGare, 6) - 1
            Dim giorni As New List(Of String)
            For g = t + 1 To numGare Step 6
                giorni.Add(g.ToString)
            Next
            ScriviDestra(doc, 10.8 + t * 1.5, y, IIf(numGare < 19, LMP.T("Giorno") & " ", "") & String.Join("/", giorni), IIf(numGare > 6, 6, 8))
        Next
        Scrivi(doc, 19.4, y, LMP.T("Totale"), 8)
        PDF.TracciaRiga(doc, 0.5, y - 0.1, 20.5, 0.03)
    End Sub

    Private Sub IntestazioneClassificaSocietaGSS(doc As clsPDFCreator, y As Single)
        PDF.TestateColonne(doc, y, {1.5, 2.5, 8, 16.5, 18.3}, "Pos.", "Società", "Gruppo", "Parziali", "Punti")
    End Sub

    Private Sub ExpPDFClassificaSocietaCategoriaGSS(doc As clsPDFCreator, categoria As DatiCategoria, ByRef y As Single, dataStampa As Date)
        Dim cambioPagina = False
        StampaBlocco(doc, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, y, cambioPagina,
            Sub(yy) IntestazioneCategoria(doc, yy, categoria, True), Continua(categoria.Nome),
            Sub(yy) IntestazioneClassificaSocietaGSS(doc, yy),
            Gara.ClassificaSocietaGSS(categoria),
            Function(s, yy)
                Dim nomi As New List(Of String), parziali As New List(Of String)
                For i = 0 To 2
                    Dim a = s.GSS.GetAtleta(i)
                    If a Is Nothing Then Continue For
                    nomi.Add(a.GetNome())
                    parziali.Add(IIf(MyEngine.Instance.Opzioni.StampaPuntiParzialiGSS, a.Punti.ToString, Helpers.Instance.GetPosizioneOrSituazione(a)))
                Next
                RigaGSS(doc, yy, s.Posizione, s.Nome, String.Join(" - ", nomi), String.Join("-", parziali), s.Punti.ToString, 8)
                Return yy - 0.4
            End Function)
    End Sub

    Private Sub ExpPDFClassificaGruppiCategoriaGSS(doc As clsPDFCreator, categoria As DatiCategoria, ByRef y As Single, dataStampa As Date)
        Dim cambioPagina = False
        Dim validi = MyEngine.Instance.Opzioni.PosizioniValideGSS
        StampaBlocco(doc, LMP.T("CLASSIFICA SOCIETA'"), dataStampa, y, cambioPagina,
            Sub(yy) IntestazioneCategoria(doc, yy, categoria, True), Continua(categoria.Nome),
            Sub(yy) IntestazioneClassificaSocietaGSS(doc, yy),
            Gara.ClassificaGruppiGSS(categoria),
            Function(s, yy)
                RigaGSS(doc, yy, s.Posizione, s.Nome, s.GetNomiGSS(validi),
                        IIf(MyEngine.Instance.Opzioni.StampaPuntiParzialiGSS, s.GetPuntiStringaGSS(validi), s.GetPosizioniGSS(validi)), s.PuntiGSS.ToString, IIf(validi > 4, 6, 7))
                Return yy - 0.4
            End Function)
    End Sub

    Private Sub RigaGSS(doc As clsPDFCreator, y As Single, posizione As Integer, nome As String, atleti As String, parziali As String, punti As String, size As Single)
        Scrivi(doc, 1.5, y, posizione.ToString)
        Scrivi(doc, 2.5, y, PDF.TroncaStringa(doc, nome, 5.4))
        Scrivi(doc, 8, y, PDF.TroncaStringa(doc, atleti, "Fnt1", size, 8.3), size)
        Scrivi(doc, 16.5, y, PDF.TroncaStringa(doc, parziali, "Fnt1", size, 1.7), size)
        Scrivi(doc, 18.3, y, punti)
    End Sub

#End Region

End Class
