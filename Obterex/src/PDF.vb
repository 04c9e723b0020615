Imports System.IO
Imports Evnovo.Nations
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Namespace PDF

    ''' <summary>
    ''' Page frame and shared pieces of the ExpPDF prints: places are in cm from the bottom of an A4
    ''' page, rows are 0.4 apart, the first row under the header is at GetInizioY and 2 is the bottom
    ''' margin. Fonts: Fnt1 normal, Fnt2 and Fnt6 bold, Fnt5 italic; Img1 is the race's PDF logo.
    ''' </summary>
    Public Module PdfUtils

        Private ReadOnly Property Gara As DatiGara
            Get
                Return MyEngine.Instance.Gara
            End Get
        End Property

        Public ReadOnly Property GetInizioY As Single
            Get
                Return 25.6
            End Get
        End Property

        Public ReadOnly Property NazioniISO As List(Of DatiNazione)
            Get
                Return NationsManager.Instance.GetNazioniISO()
            End Get
        End Property

        ''' <summary>
        ''' Sets paper and title and takes the file; False when the file cannot be written. Width
        ''' and height (cm) count only for pdfUser paper.
        ''' </summary>
        Public Function InizializzaPDF(doc As clsPDFCreator, file As String, titolo As String,
                                       Optional carta As clsPDFCreator.pdfPaperSize = clsPDFCreator.pdfPaperSize.pdfA4,
                                       Optional larghezza As Single = 0, Optional altezza As Single = 0,
                                       Optional orientamento As clsPDFCreator.pdfPageOrientation = clsPDFCreator.pdfPageOrientation.pdfPortrait) As Boolean
            doc.Title = titolo
            doc.PaperSize = carta
            doc.PaperWidth = larghezza
            doc.PaperHeight = altezza
            doc.Orientation = orientamento
            Return doc.InitPDFFile(file)
        End Function

        Public Sub SetFontsImmagini(doc As clsPDFCreator)
            doc.LoadFont("Fnt1", "Arial", clsPDFCreator.pdfFontStyle.pdfNormal)
            doc.LoadFont("Fnt2", "Arial", clsPDFCreator.pdfFontStyle.pdfBold)
            doc.LoadFont("Fnt5", "Arial", clsPDFCreator.pdfFontStyle.pdfItalic)
            doc.LoadFont("Fnt6", "Arial", clsPDFCreator.pdfFontStyle.pdfBold)
            If MyEngine.Instance.Progetto IsNot Nothing Then doc.LoadImgFromBMPFile("Img1", MyEngine.Instance.Progetto.ImmaginePdf)
        End Sub

        ''' <summary>
        ''' Loads the flag of each nation of the athletes as image "Naz" + code, for StampaNazione.
        ''' </summary>
        Public Sub SetImmaginiNazioni(doc As clsPDFCreator, atleti As DatiAtleta())
            Dim fatte As New HashSet(Of String)
            For Each atl In atleti
                If Not String.IsNullOrEmpty(atl.Nazione) Then fatte.Add(atl.Nazione.ToUpper)
            Next
            For Each dn In NationsManager.Instance.GetAll()
                For Each codice In {dn.IsoA3, dn.IOC}
                    If String.IsNullOrEmpty(codice) OrElse Not fatte.Remove(codice.ToUpper) Then Continue For
                    Dim bandiera = DatiNazione.GetBandieraNazione(dn)
                    If bandiera Is Nothing Then Continue For
                    Dim file = Path.Combine(Path.GetTempPath, "Naz" & codice.ToUpper & ".png")
                    bandiera.Save(file, Drawing.Imaging.ImageFormat.Png)
                    doc.LoadImgFromBMPFile("Naz" & codice.ToUpper, file)
                Next
            Next
        End Sub

        ''' <summary>
        ''' Loads the QR code of a bib as image "QR" + bib.
        ''' </summary>
        Public Sub CaricaQR(doc As clsPDFCreator, pettorale As Integer)
            Dim file = Path.Combine(Path.GetTempPath, "QR" & pettorale & ".png")
            Using img = Gma.QrCodeNet.Utils.Instance.GetImage(pettorale.ToString)
                img.Save(file, Drawing.Imaging.ImageFormat.Png)
            End Using
            doc.LoadImgFromBMPFile("QR" & pettorale, file)
        End Sub

        Public Sub AggiungiNumeroPagina(doc As clsPDFCreator)
            doc.DrawText(20, 1, LMP.T("Pagina") & " " & doc.Pages, "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
        End Sub

        Public Sub AggiungiIntestazione(doc As clsPDFCreator, titolo As String, gara As DatiGara, dataStampa As Date)
            AggiungiIntestazione(doc, titolo, gara.DescrizioneGara, gara.DataGara, dataStampa, gara.Luogo)
        End Sub

        ''' <summary>
        ''' Title, race name, place and date, the print time and the logo above a rule at 27.
        ''' </summary>
        Public Sub AggiungiIntestazione(doc As clsPDFCreator, titolo As String, descrizioneGara As String, dataGara As Date, dataStampa As Date, Optional luogo As String = "")
            doc.DrawText(1, 28.6, titolo, "Fnt6", 14, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            doc.DrawText(1, 28, descrizioneGara, "Fnt1", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            doc.DrawText(1, 27.5, Trim(String.Format("{0}   {1:D}", luogo, dataGara)), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            doc.DrawText(20, 28.6, dataStampa.ToString("dd/MM/yyyy HH:mm"), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
            doc.DrawImg("Img1", 16, 28, 3.58, 0.87)
            TracciaRiga(doc, 1, 27, 20, 0.03)
        End Sub

        ''' <summary>
        ''' The program, version and licence line at the foot of every page of the file; call it
        ''' after the last EndPage.
        ''' </summary>
        Public Sub AggiungiFondoPagina(doc As clsPDFCreator)
            doc.StartObject("Footers", clsPDFCreator.pdfObjectType.pdfAllPages)
            TracciaRiga(doc, 1, 1.5, 20, 0.03)
            doc.DrawText(1, 1, "Obterex " & StrVersione & " " & strNomeVersione & " " & StrPieDiPagina & "       " & LMP.T("Licenza:") & " " & strNomeChiave, "Fnt5", 7, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            doc.EndObject()
        End Sub

        ''' <summary>
        ''' Cuts the text, with "...", so that in Fnt1 10 it is narrower than max cm.
        ''' </summary>
        Public Function TroncaStringa(doc As clsPDFCreator, testo As String, max As Single) As String
            Return TroncaStringa(doc, testo, "Fnt1", 10, max)
        End Function

        Public Function TroncaStringa(doc As clsPDFCreator, testo As String, font As String, size As Single, max As Single) As String
            If String.IsNullOrEmpty(testo) Then Return ""
            If doc.Length(testo, font, size) < max - 0.1 Then Return testo
            Do While testo.Length > 0 AndAlso doc.Length(testo & "...", font, size) >= max - 0.1
                testo = testo.Substring(0, testo.Length - 1)
            Loop
            Return testo & "..."
        End Function

        ''' <summary>
        ''' The athlete's flag (with StampaBandiera) or nation code; nothing for vacant places.
        ''' </summary>
        Public Sub StampaNazione(doc As clsPDFCreator, atleta As DatiAtleta, x As Single, y As Single)
            If atleta.Vacante Then Return
            If MyEngine.Instance.Opzioni.StampaBandiera Then
                StampaNazione(doc, atleta.Nazione, x, y)
            Else
                doc.DrawText(x - 0.1, y, atleta.Nazione, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            End If
        End Sub

        ''' <summary>
        ''' The flag loaded by SetImmaginiNazioni, 0.5 x 0.3 cm, level with text written at y.
        ''' </summary>
        Public Sub StampaNazione(doc As clsPDFCreator, nazione As String, x As Single, y As Single)
            If String.IsNullOrEmpty(nazione) Then Return
            doc.DrawImg("Naz" & nazione.ToUpper, x - 0.1, y + 0.25, 0.5, 0.3)
        End Sub

        ''' <summary>
        ''' Year, date, age or bib of the athlete as Opzioni.StampaAnnoMode says; the bib only when
        ''' pettorale is True.
        ''' </summary>
        Public Sub StampaData(doc As clsPDFCreator, atleta As DatiAtleta, x As Single, y As Single, pettorale As Boolean, font As String, size As Single)
            Dim modo = MyEngine.Instance.Opzioni.StampaAnnoMode
            If modo = TypeStampaAnno.Pettorale Then
                If pettorale Then doc.DrawText(x + 0.6, y, atleta.Pettorale.ToString, font, size, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                Return
            End If
            If Not Helpers.Instance.IsValidDate(atleta.Data) Then Return
            Select Case modo
                Case TypeStampaAnno.Anno
                    doc.DrawText(x, y, atleta.Data.Year.ToString, font, size, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                Case TypeStampaAnno.Data
                    doc.DrawText(x - 0.2, y, atleta.Data.ToString("dd/MM/yy"), font, size, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                Case TypeStampaAnno.Eta
                    Dim dataGara = Gara.DataGara
                    Dim eta = dataGara.Year - atleta.Data.Year
                    If dataGara.Month < atleta.Data.Month OrElse (dataGara.Month = atleta.Data.Month AndAlso dataGara.Day < atleta.Data.Day) Then eta -= 1
                    doc.DrawText(x + 0.6, y, IIf(eta <= 0, "-", eta.ToString), font, size, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
            End Select
        End Sub

        Private Sub StampaDataHeader(doc As clsPDFCreator, x As Single, y As Single, pettorale As Boolean)
            Select Case MyEngine.Instance.Opzioni.StampaAnnoMode
                Case TypeStampaAnno.Anno : TestataColonna(doc, x, y, "Anno")
                Case TypeStampaAnno.Data : TestataColonna(doc, x, y, "Data")
                Case TypeStampaAnno.Eta : TestataColonna(doc, x, y, "Età")
                Case TypeStampaAnno.Pettorale : If pettorale Then TestataColonna(doc, x, y, "Pett.")
            End Select
        End Sub

        ''' <summary>
        ''' Category name, then on the line below the cancel reason, the entries and the course
        ''' data; y is left as it is.
        ''' </summary>
        Public Sub AggiungiIntestazioneCategoria(doc As clsPDFCreator, y As Single, categoria As String, Optional arrivati As String = "",
                                                 Optional annullata As String = "", Optional motivo As String = "",
                                                 Optional stampaDatiCategoria As Boolean = True, Optional iscritti As String = "")
            doc.DrawText(2, y, LMP.T("Categoria:") & " " & Trim(categoria), "Fnt6", 14, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            If Not String.IsNullOrEmpty(annullata) Then
                doc.DrawText(10, y, annullata, "Fnt6", 14, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                doc.DrawText(10, y - 0.35, motivo, "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            End If
            If Not String.IsNullOrEmpty(arrivati) Then doc.DrawText(19, y, arrivati, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
            If Not String.IsNullOrEmpty(iscritti) Then doc.DrawText(19, y - 0.35, iscritti, "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
            If Not (MyEngine.Instance.Opzioni.StampaDatiCategoria AndAlso stampaDatiCategoria) Then Return
            Dim cat = Gara.GetCategoria(categoria)
            If cat Is Nothing Then Return
            Dim percorso = Gara.GetPercorso(cat)
            If percorso Is Nothing OrElse (percorso.LunghezzaM <= 0 AndAlso percorso.DislivelloM <= 0) Then Return
            doc.DrawText(2, y - 0.35, LMP.T("(Lunghezza {0:D} m - Dislivello {1:D} m - Kmsf {2:F2})", percorso.LunghezzaM, percorso.DislivelloM, percorso.Kmsf), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
        End Sub

        ''' <summary>
        ''' Column titles of the whole start list, in the places ExpPDF.EsportaGrigliaPDF writes.
        ''' </summary>
        Public Sub IntestazioneGriglia(doc As clsPDFCreator, aggiungiCheck As Boolean, stampaPercorso As Boolean, Optional y As Single = 26)
            If aggiungiCheck Then
                TestateColonne(doc, y, {1.6, 3.2, 4.4, 6.1, 10.2}, "Tempo", "Pett.", "Callero", "Nome", "Società")
                If stampaPercorso Then
                    TestateColonne(doc, y, {14.3, 16}, "Categoria", "Percorso")
                Else
                    TestataColonna(doc, 15.3, y, "Categoria")
                End If
                TestateColonne(doc, y, {18.3, 18.9, 19.5}, "PA", "NP", "MO")
            Else
                TestateColonne(doc, y, {1.6, 3.4, 4.9, 6.9, 11.2, 15.9}, "Tempo", "Pett.", "Callero", "Nome", "Società", "Categoria")
                If stampaPercorso Then TestataColonna(doc, 17.9, y, "Percorso")
            End If
        End Sub

        Public Sub IntestazioneGrigliaSocieta(doc As clsPDFCreator, y As Single, stampaPagato As Boolean, isMain As Boolean, stampaQuote As Boolean)
            TestateColonne(doc, y, {1.6, 3.1, 5.1, 9.6, 11.1}, "Pett.", "SI", "Nome", IIf(isMain, "Gare", "Partenza"), "Categoria")
            If stampaQuote Then
                doc.DrawText(14.8, y, LMP.T("Quota"), "Fnt6", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                If stampaPagato Then TestataColonna(doc, 15.1, y, "P.")
            End If
            TestataColonna(doc, IIf(stampaPagato, 15.7, 15.1), y, "Noleggio")
        End Sub

        Public Sub IntestazioneGrigliaCategorie(doc As clsPDFCreator, y As Single, Optional stampaGare As Boolean = False)
            TestateColonne(doc, y, {1.6, 2.6, 4.1}, "Pett.", "Si-Card", "Nome")
            StampaDataHeader(doc, 9.7, y, False)
            TestateColonne(doc, y, {11.1, 17.2, 18}, "Società", "Naz", IIf(stampaGare, "Gare", "Partenza"))
        End Sub

        Public Sub IntestazioneClassificaNew(doc As clsPDFCreator, y As Single, stampaPercorso As Boolean)
            TestateColonne(doc, y, {1.4, 2.6}, "Pos.", "Nome")
            StampaDataHeader(doc, 7.7, y, True)
            TestataColonna(doc, 9.1, y, "Società")
            If stampaPercorso Then TestataColonna(doc, 12.8, y, "Percorso")
            TestateColonne(doc, y, {14.7, 15.6, 18.3}, "Naz", "Tempo", "Punti")
        End Sub

        ''' <summary>
        ''' Column titles of the split ranking; the third column is the category when listing by
        ''' club (perSocieta), else the club.
        ''' </summary>
        Public Sub IntestazioneClassificaSplint(doc As clsPDFCreator, y As Single, score As Boolean, perSocieta As Boolean)
            TestateColonne(doc, y, {1.5, 3.6, 10.1}, "Pos.", "Nome", IIf(perSocieta, "Categoria", "Società"))
            If score Then TestataColonna(doc, 14.5, y, "Punti")
            TestataColonna(doc, 16.1, y, "Tempo")
        End Sub

        Public Sub IntestazioneListaAtletiGPS(doc As clsPDFCreator, y As Single)
            Dim card2 As Single = IIf(MyEngine.Instance.Opzioni.StampaGrigliaCard2, 1.4, 0)
            TestateColonne(doc, y, {1.1, 1.9}, "Pett.", "Card")
            If card2 > 0 Then TestataColonna(doc, 3.3, y, "Card2")
            TestateColonne(doc, y, {3.4 + card2, 7.9 + card2, 12.9 + card2, 15.7 + card2}, "Nome", "Società", "Categoria", "GPS")
        End Sub

        Public Sub IntestazioneListaPercorsiAtleta(doc As clsPDFCreator, y As Single)
            TestateColonne(doc, y, {0.5, 1.4, 5.4, 6.6, 8.1, 10.6}, "Pett.", "Nome", "Società", "Categoria", "Percorso", "Sequenza")
        End Sub

        ''' <summary>
        ''' The split table of an athlete, ten controls a row of 0.6 cm from startY down: control,
        ''' split place and time above, running place and time below, then the finish. Returns the y
        ''' under the table.
        ''' </summary>
        Public Function PDFTempiSplint(doc As clsPDFCreator, atleta As DatiAtleta, startY As Single) As Single
            Dim righe As Integer = Exp.GetNumeroRighe(atleta.NumeroPunti)
            For r = 0 To righe - 1
                Dim y = startY - r * 0.6
                Dim xs As New List(Of Double)
                For c = 0 To 9
                    xs.AddRange({1.5 + c * 1.8, 2 + c * 1.8})
                Next
                xs.Add(19.5)
                DisegnaGriglia(doc, xs.ToArray, y, y - 0.6, 0.3)
            Next
            For i = 0 To atleta.Splits.Count - 1
                Dim s = atleta.Splits(i)
                Dim x = 1.5 + (i Mod 10) * 1.8
                Dim y = startY - (i \ 10) * 0.6
                CellaSplit(doc, x, y, s.Punto.ToString, IIf(s.PosSplit > 0 AndAlso Not s.Attraversamento, s.PosSplit.ToString, "-"),
                      IIf(s.TimeSplit.TotalSeconds > 0, MinutiSecondi(s.TimeSplit), "--:--"),
                      IIf(s.PosProgress > 0, s.PosProgress.ToString, "-"), Engine.Utils.Instance.TsToString(IIf(s.TimeProgress.TotalSeconds < 0, TimeSpan.Zero, s.TimeProgress), False))
            Next
            If atleta.NumeroPunti > 0 Then
                Dim x = 1.5 + (atleta.NumeroPunti Mod 10) * 1.8
                CellaSplit(doc, x, startY - (righe - 1) * 0.6, Helpers.Instance.GetSituazione(atleta.Situazione),
                      IIf(atleta.PosSprintFinale > 0, atleta.PosSprintFinale.ToString, "-"), MinutiSecondi(atleta.TempoSprintFinale),
                      atleta.Posizione.ToString, Engine.Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
            End If
            Return startY - righe * 0.6
        End Function

        Private Sub CellaSplit(doc As clsPDFCreator, x As Single, y As Single, punto As String, pos As String, tempo As String, posProg As String, tempoProg As String)
            doc.DrawText(x + 0.25, y - 0.23, punto, "Fnt1", 6, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
            doc.DrawText(x + 0.75, y - 0.23, pos, "Fnt1", 6, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
            doc.DrawText(x + 1.4, y - 0.23, tempo, "Fnt1", 6, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
            doc.DrawText(x + 0.25, y - 0.53, posProg, "Fnt1", 6, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
            doc.DrawText(x + 1.15, y - 0.53, tempoProg, "Fnt1", 6, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
        End Sub

        Private Function MinutiSecondi(t As TimeSpan) As String
            Return String.Format("{0:D2}:{1:D2}", t.Minutes + t.Hours * 60, t.Seconds)
        End Function

        ''' <summary>
        ''' Table lines of the whole start list, from its column titles at 26 down to the row above
        ''' y; with them the check boxes are not written.
        ''' </summary>
        Public Sub CreaGrigliaGriglie(doc As clsPDFCreator, y As Single, aggiungiCheck As Boolean, stampaPercorso As Boolean)
            If aggiungiCheck Then
                DisegnaGriglia(doc, If(stampaPercorso, {1.5, 3.1, 4.3, 6, 10.1, 14.2, 15.9, 18.2, 18.8, 19.4, 20}, {1.5, 3.1, 4.3, 6, 10.1, 15.2, 18.2, 18.8, 19.4, 20}), 26.3, y + 0.3)
            Else
                DisegnaGriglia(doc, If(stampaPercorso, {1.5, 3.3, 4.8, 6.8, 11.1, 15.8, 17.8, 20}, {1.5, 3.3, 4.8, 6.8, 11.1, 15.8, 20}), 26.3, y + 0.3)
            End If
        End Sub

        ''' <summary>
        ''' Table lines of a club block from its column titles at y0 down to the row above y.
        ''' </summary>
        Public Sub CreaGrigliaGriglieSocieta(doc As clsPDFCreator, y As Single, y0 As Single)
            DisegnaGriglia(doc, {1.5, 3, 5, 9.5, 11, 15, 20}, y0 + 0.3, y + 0.3)
        End Sub

        Public Sub CreaGrigliaGriglieCategorie(doc As clsPDFCreator, y As Single, y0 As Single)
            DisegnaGriglia(doc, {1.5, 2.5, 4, 9.6, 11, 17.1, 17.9, 20}, y0 + 0.3, y + 0.3)
        End Sub

        Public Sub CreaGrigliaClassificaNew(doc As clsPDFCreator, y As Single, y0 As Single, stampaPercorso As Boolean)
            DisegnaGriglia(doc, If(stampaPercorso, {1.3, 2.5, 7.6, 9, 12.7, 14.6, 15.5, 18.2, 20}, {1.3, 2.5, 7.6, 9, 14.6, 15.5, 18.2, 20}), y0 + 0.3, y + 0.3)
        End Sub

        ''' <summary>
        ''' Outline with a vertical line at each x and a rule every rowHeight from yTop down to yBottom.
        ''' </summary>
        Friend Sub DisegnaGriglia(doc As clsPDFCreator, xs As Double(), yTop As Single, yBottom As Single, Optional rowHeight As Single = 0.4)
            If yTop - yBottom < 0.01 Then Return
            doc.SetLineWidth(0.02)
            doc.SetColorStroke(RGB(0, 0, 0))
            For Each x In xs
                doc.MoveTo(x, yTop)
                doc.LineTo(x, yBottom, clsPDFCreator.pdfPathOptions.Stroked)
            Next
            Dim r = yTop
            Do While r > yBottom - 0.01
                TracciaRiga(doc, xs(0), r, xs(xs.Length - 1), 0.02)
                r -= rowHeight
            Loop
            TracciaRiga(doc, xs(0), yBottom, xs(xs.Length - 1), 0.02)
        End Sub

        Friend Sub TracciaRiga(doc As clsPDFCreator, x1 As Single, y As Single, x2 As Single, spessore As Single)
            doc.SetLineWidth(spessore)
            doc.SetColorStroke(RGB(0, 0, 0))
            doc.MoveTo(x1, y)
            doc.LineTo(x2, y, clsPDFCreator.pdfPathOptions.Stroked)
        End Sub

        ''' <summary>
        ''' A translated column title in bold 10.
        ''' </summary>
        Friend Sub TestataColonna(doc As clsPDFCreator, x As Single, y As Single, testo As String, Optional size As Single = 10)
            doc.DrawText(x, y, LMP.T(testo), "Fnt6", size, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
        End Sub

        Friend Sub TestateColonne(doc As clsPDFCreator, y As Single, xs As Double(), ParamArray testi As String())
            For i = 0 To testi.Length - 1
                TestataColonna(doc, xs(i), y, testi(i))
            Next
        End Sub

    End Module

End Namespace
