' Builds fixed-layout PDF exports for a race through clsPDFCreator: society envelopes, society and
' group points rankings, multi-discipline society totals, split, radio-point and knockout
' rankings. The ranking exporters share one sequence: InizializzaPDF opens the file (a False
' result ends the export with False), fonts are set, BeginPage starts the first page, page number
' and heading are added, rows are drawn while a YPos cursor descends from 25.6, and EndPage,
' AggiungiFondoPagina and ClosePDFFile finish the document. When the StampaUnicode option is set,
' most ranking exporters pass the whole job to STD.StdPdf.Instance instead. Per-category or
' per-society drawing goes to helpers that share the pdf object, the YPos cursor and the print
' timestamp.
Imports Obterex.Reader
Imports Obterex.Engine.Dati
Imports Obterex.Prints
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6.Support

Partial Public Class ExpPDF

#Region "Carte"
    ''' <summary>
    ''' Esportazione buste società in pdf
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso del file pdf da creare</param>
    ''' <param name="totale">True se deve stampare anche la tassa gara</param>
    ''' <returns></returns>
    Public Function ExpPDFBusteSocieta(ByVal StrPercorsoFilePdf As String,
                                       Optional ByVal totale As Boolean = False,
                                       Optional ByVal stampaNazione As Boolean = False,
                                       Optional ByVal ordineTaglierina As Boolean = False) As Boolean
        ' Counts the envelopes drawn so far. It is compared with the society count so that no
        ' empty page is opened after the last full page.
        Dim indiceBusta As Integer = 0
        Dim YPos As Single
        ' Slot of the current envelope on the page, from 0 to 2. Three envelopes share an A4
        ' sheet, each 9.9 units tall.
        Dim Posizione As Short
        ' 1-based character position where a long society name is split into two lines. 0 means no
        ' space was found.
        Dim PosAmp As Integer
        Dim pdf As New clsPDFCreator
        Dim formatCodice As String

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With pdf
            ' A failed initialisation returns False before any font is loaded or page begun.
            If InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Buste"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) = False Then
                Return False
            End If

            ' Fnt1 carries the count and total lines, Fnt2 the large code and name, and Fnt3 the
            ' italic second-currency amount.
            .LoadFont("Fnt1", "Times New Roman", clsPDFCreator.pdfFontStyle.pdfNormal)
            .LoadFont("Fnt2", "Arial", clsPDFCreator.pdfFontStyle.pdfNormal)
            .LoadFont("Fnt3", "Times New Roman", clsPDFCreator.pdfFontStyle.pdfItalic)

            .BeginPage()
            YPos = 25.6
            Posizione = 0

            If stampaNazione Then
                ' With the nation, the code is prefixed: Codice 7 and Nazione ITA give ITA-0007.
                ' Without it, the code is only zero-padded to four digits, giving 0007.
                formatCodice = "{1}-{0:D4}"
            Else
                formatCodice = "{0:D4}"
            End If

            ' ordineTaglierina is passed on with the race to obtain the societies. The same
            ' collection's Count later decides whether another page is needed.
            Dim societa = GetSocietaIscritte(Me.Gara, ordineTaglierina)
            For Each soc As DatiSocieta In societa

                indiceBusta = indiceBusta + 1
                Dim soc_nome As String = soc.Nome
                If totale Then
                    ' Each line's Y subtracts 9.9 per slot, so these totals sit at 21 for slot 0,
                    ' 11.1 for slot 1 and 1.2 for slot 2.
                    .DrawText(3, 21 - 9.9 * Posizione, LMP.T("Iscritti: {0}", soc.ContAtleti), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
                    .DrawText(17, 21 - 9.9 * Posizione, LMP.T("Totale: {0:F2} {1}", soc.Quota, Me.Gara.Valuta), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
                    If Me.Gara.AbilitaValuta2 Then
                        ' The second-currency amount is the fee multiplied by CambioValuta: Quota
                        ' 30 with CambioValuta 1.1 prints 33.00 followed by Valuta2, in smaller
                        ' italic just below the total.
                        .DrawText(17, 20.7 - 9.9 * Posizione, String.Format("{0:F2} {1}", soc.Quota * Me.Gara.CambioValuta, Me.Gara.Valuta2), "Fnt3", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    End If
                End If

                ' The code is centred at x 10.5, the middle of the 21-unit-wide page, at size 44.
                .DrawText(10.5, 25.5 - 9.9 * Posizione, String.Format(formatCodice, soc.Codice, soc.Nazione), "Fnt2", 44, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
                ' Names narrower than 20 units at size 34 fit on one line. Wider names are split
                ' at a space.
                If .Length(soc_nome, "Fnt2", 34) < 20 Then
                    .DrawText(10.5, 24 - 9.9 * Posizione, soc_nome, "Fnt2", 34, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
                Else
                    ' The search starts at half the length. For the 21-character name Atletica
                    ' Monte Bianco, CInt(10.5) rounds to 10 and InStr finds the space at 15. Line
                    ' one is then Substring(0, 15), "Atletica Monte " with its trailing space, and
                    ' line two is "Bianco".
                    PosAmp = CInt(Len(soc_nome) / 2)
                    PosAmp = InStr(PosAmp, soc_nome, " ")
                    ' If there is no space after the middle, the search restarts from a quarter of
                    ' the length so that an earlier space can be used.
                    If PosAmp <= 0 Then
                        PosAmp = CInt(Len(soc_nome) / 4)
                        PosAmp = InStr(PosAmp, soc_nome, " ")
                    End If
                    If PosAmp > 0 Then
                        .DrawText(10.5, 24 - 9.9 * Posizione, soc_nome.Substring(0, PosAmp), "Fnt2", 34, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
                        .DrawText(10.5, 23 - 9.9 * Posizione, soc_nome.Substring(PosAmp), "Fnt2", 34, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
                    Else
                        .DrawText(10.5, 24 - 9.9 * Posizione, soc_nome, "Fnt2", 34, clsPDFCreator.pdfTextAlign.pdfCenter, 0)
                    End If
                End If
                ' Separator lines at heights 9.9 and 19.8 are drawn after slots 0 and 1. Slot 2 is
                ' the last envelope on the page and gets none.
                If Posizione <> 2 Then
                    .MoveTo(0, 9.9 + 9.9 * Posizione)
                    .LineTo(21, 9.9 + 9.9 * Posizione, clsPDFCreator.pdfPathOptions.Stroked)
                End If
                Posizione = Posizione + 1
                If Posizione >= 3 Then
                    Posizione = 0
                    ' A new page begins only while societies remain. The EndPage after the loop
                    ' therefore closes the last page, full or partly filled, without leaving a
                    ' blank one.
                    If indiceBusta < societa.Count Then
                        .EndPage()
                        .BeginPage()
                    End If
                End If
            Next

            .EndPage()
            .ClosePDFFile()
        End With

        System.Windows.Forms.Cursor.Current = Cursors.Default

        ' True is returned once the file is closed. Only an initialisation failure yields False.
        Return True

    End Function
#End Region

#Region "Classifiche"
    ''' <summary>
    ''' Esportazione della classifica dei punti società in pdf
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso del file pdf da creare</param>
    ''' <returns></returns>
    Public Function ExpPDFClassificaSocieta(ByRef StrPercorsoFilePdf As String) As Boolean

        If MyEngine.Instance.Opzioni.StampaUnicode Then

        End If
        Dim dtstampa As DateTime = DateTime.Now
        Dim YPos, startY As Single

        Dim pdf As New clsPDFCreator

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' The success result is assigned through the function name, because this function has no
        ' Return statement on the success path.
        ExpPDFClassificaSocieta = True

        With pdf
            If Not InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica Società")) Then
                Return False
            End If

            SetFontsImmagini(pdf)

            .BeginPage()

            AggiungiNumeroPagina(pdf)
            AggiungiIntestazione(pdf, LMP.T("CLASSIFICA SOCIETA'"), Gara, dtstampa)

            YPos = 25.6
            ' startY remembers the top of the current page. When the grid is enabled, it spans
            ' from there down to the last written row.
            startY = YPos

            ' Intestazione classifica societa'
            IntestazioneClassificaSocieta(pdf, YPos)

            ' Rows are 0.4 units apart, and the first row sits one step below the column header.
            YPos = YPos - 0.4


            For Each soc In Gara.GetPosizioniSocieta
                ' A page break happens once YPos drops below 3.2, which leaves 1.2 above the
                ' bottom limit of 2. A row at 3.6 is drawn, while at 2.8 a new page starts. The
                ' finished page's grid is drawn before EndPage because it belongs to that page.
                If YPos - 1.2 < 2 Then
                    If BlnCreaGrigliaPDF Then
                        CreaGrigliaClassificaSocieta(pdf, YPos, startY)
                    End If
                    .EndPage()
                    .BeginPage()
                    AggiungiNumeroPagina(pdf)
                    ' The new page repeats the page number, the heading with the same print time
                    ' and the column header, then resets both YPos and startY.
                    AggiungiIntestazione(pdf, LMP.T("CLASSIFICA SOCIETA'"), Gara, dtstampa)

                    YPos = 25.6
                    startY = YPos

                    ' Intestazione classifica societa'
                    IntestazioneClassificaSocieta(pdf, YPos)

                    YPos = YPos - 0.4
                End If

                .DrawText(2.5, YPos, String.Format("{0}", soc.Posizione), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                ' VB6.Format with the mask 0000 pads the code to four digits, so 42 becomes 0042.
                .DrawText(3.6, YPos, VB6.Format(soc.Codice, "0000"), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                .DrawText(6.6, YPos, soc.Nome, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                ' Points are formatted by Helpers.FormatPunteggio and right-aligned at 19.4 so
                ' that their ends line up.
                .DrawText(19.4, YPos, Helpers.Instance.FormatPunteggio(soc.Punti), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)

                YPos = YPos - 0.4
            Next soc

            ' The last page's grid is drawn after the loop, with YPos one step below the final
            ' row.
            If BlnCreaGrigliaPDF Then
                CreaGrigliaClassificaSocieta(pdf, YPos, startY)
            End If
            .EndPage()

            ' AggiungiFondoPagina runs after the last EndPage and before the file is closed, as in
            ' the other ranking exporters here.
            AggiungiFondoPagina(pdf)

            .ClosePDFFile()
        End With

        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Function

    ''' <summary>
    ''' Esportazione della classifica dei punti gruppi/societa in pdf
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso del file pdf da creare</param>
    ''' <returns></returns>
    Public Function ExpPDFClassificaSocietaGSS(ByRef StrPercorsoFilePdf As String) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            ' With StampaUnicode on, the STD.StdPdf exporter builds the whole document and its
            ' result is returned directly, so nothing below runs.
            Return STD.StdPdf.Instance.ExpPDFClassificaSocietaGSS(StrPercorsoFilePdf)
        End If
        Dim dtstampa As DateTime = DateTime.Now
        Dim YPos As Single
        Dim pdf As New clsPDFCreator

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With pdf
            If Not InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica Società")) Then
                Return False
            End If

            SetFontsImmagini(pdf)

            .BeginPage()

            AggiungiNumeroPagina(pdf)
            ' dtstampa is taken again just before the heading. This value is passed to every
            ' category so that all pages show the same print time.
            dtstampa = Now
            AggiungiIntestazione(pdf, LMP.T("CLASSIFICA SOCIETA'"), Gara, dtstampa)

            YPos = 25.6

            ' Each category is drawn by its helper on the shared pdf, starting from the same YPos
            ' variable. This loop does no page breaking itself, so any page change between
            ' categories comes from the helper.
            For Each cat In Gara.Categorie.Values
                ExpPDFClassificaSocietaCategoriaGSS(pdf, cat, YPos, dtstampa)
            Next

            .EndPage()

            AggiungiFondoPagina(pdf)

            .ClosePDFFile()
        End With

        System.Windows.Forms.Cursor.Current = Cursors.Default

        Return True

    End Function

    ''' <summary>
    ''' Esportazione della classifica dei punti gruppi 
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso del file pdf da creare</param>
    ''' <returns></returns>
    Public Function ExpPDFClassificaGruppiGSS(ByRef StrPercorsoFilePdf As String) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            ' The STD.StdPdf group export replaces everything below when StampaUnicode is set.
            Return STD.StdPdf.Instance.ExpPDFClassificaGruppiGSS(StrPercorsoFilePdf)
        End If
        Dim dtstampa As DateTime = DateTime.Now
        Dim YPos As Single
        Dim pdf As New clsPDFCreator

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With pdf
            If Not InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica Società")) Then
                Return False
            End If

            SetFontsImmagini(pdf)

            .BeginPage()

            AggiungiNumeroPagina(pdf)
            dtstampa = Now
            AggiungiIntestazione(pdf, LMP.T("CLASSIFICA SOCIETA'"), Gara, dtstampa)

            YPos = 25.6

            ' The flow matches the society GSS export, except that each category goes to the group
            ' ranking helper. The document title and heading are still the society ones.
            For Each cat In Gara.Categorie.Values
                ExpPDFClassificaGruppiCategoriaGSS(pdf, cat, YPos, dtstampa)
            Next

            .EndPage()

            AggiungiFondoPagina(pdf)

            .ClosePDFFile()
        End With

        System.Windows.Forms.Cursor.Current = Cursors.Default

        Return True

    End Function

    ''' <summary>
    ''' Esportazione della classifica dei punti multidisciplina
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso del file pdf da creare</param>
    ''' <returns></returns>
    Public Function ExpPDFClassificaSocietaMD(ByRef StrPercorsoFilePdf As String) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return STD.StdPdf.Instance.ExpPDFClassificaSocietaMD(StrPercorsoFilePdf)
        End If
        Dim dtstampa As DateTime = DateTime.Now
        Dim YPos, startY As Single

        Dim pdf As New clsPDFCreator

        ' Vertical step used when a row's per-race points wrap onto a further line.
        Dim XPosGara As Single = 0.3
        Dim numGare As Integer = 0

        ' Cerco tutte le gare per cui e' abilitata la Classifica Multidisciplina
        Dim gareMD As New List(Of DatiGaraHeader)
        ' Only project races that are at least closed (StatoGara not below GaraChiusa) and have
        ' ClassificaMD enabled become columns. numGare ends equal to the number of races added to
        ' gareMD.
        For Each sGara As DatiGaraHeader In MyEngine.Instance.Progetto.Gare
            If sGara.StatoGara >= Engine.Enums.TypeStatoGara.GaraChiusa AndAlso sGara.ClassificaMD Then
                gareMD.Add(sGara)
                numGare = numGare + 1
            End If
        Next

        ' Initialisation is called with explicit A4 portrait settings. A False result returns
        ' before any font or page is set up.
        If InizializzaPDF(
            pdf,
            StrPercorsoFilePdf,
            LMP.T("Classifica Società"),
            clsPDFCreator.pdfPaperSize.pdfA4,
            0,
            0,
            clsPDFCreator.pdfPageOrientation.pdfPortrait
        ) = False Then
            Return False
        End If

        SetFontsImmagini(pdf)
        With pdf
            .BeginPage()

            AggiungiNumeroPagina(pdf)
            AggiungiIntestazione(pdf, LMP.T("CLASSIFICA SOCIETA'"), Me.Gara, dtstampa)

            YPos = 25.6
            startY = YPos

            ' Intestazione classifica societa'
            IntestazioneClassificaSocietaMD(pdf, YPos, numGare)

            YPos = YPos - 0.4


            Dim soc As DatiSocietaMD
            ' Rows come from GaraMain's general society classification. Each DatiSocietaMD
            ' supplies points by race id and a total.
            For Each soc In GaraMain.GetClassificaGeneraleSocieta
                ' Pages break at the same 3.2 threshold as the single-race ranking. No grid is
                ' drawn for the finished page here; only the last page gets one, after the loop.
                If YPos - 1.2 < 2 Then
                    .EndPage()
                    .BeginPage()
                    AggiungiNumeroPagina(pdf)
                    AggiungiIntestazione(pdf, LMP.T("CLASSIFICA SOCIETA'"), Me.Gara, dtstampa)

                    YPos = 25.6
                    startY = YPos

                    ' Intestazione classifica societa'
                    IntestazioneClassificaSocietaMD(pdf, YPos, numGare)

                    YPos = YPos - 0.4
                End If

                .DrawText(1.5, YPos, String.Format("{0}", soc.Posizione), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                ' The society text is cut by TroncaStringa to fit 7.2 units at size 8, so it ends
                ' by x 9.2.
                .DrawText(2, YPos, Obterex.PDF.TroncaStringa(pdf, soc.ToString, "Fnt1", 8, 7.2), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)

                Dim XPuntiGara As Single = 10.8
                Dim Cont2 As Integer = 0
                ' Per-race points are right-aligned in columns 1.5 apart, starting at 10.8, and
                ' wrap 0.3 lower after six columns. With eight races, six print at 10.8 to 18.3
                ' and two at 10.8 and 12.3 on the next line. The total then prints on that lower
                ' line.
                For Each sGara As DatiGaraHeader In gareMD
                    If Not sGara.ClassificaMD Then
                        Continue For
                    End If
                    If Cont2 >= 6 Then
                        XPuntiGara = 10.8
                        YPos = YPos - XPosGara
                        Cont2 = 0
                    End If
                    ' Points are looked up by the race's IdGara and shown with three decimals.
                    .DrawText(XPuntiGara, YPos, String.Format("{0:F3}", soc.Punti(sGara.IdGara)), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    XPuntiGara = XPuntiGara + 1.5
                    Cont2 = Cont2 + 1
                Next

                .DrawText(20.5, YPos, String.Format("{0:F3}", soc.PuntiTotali), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)

                ' The 0.4 row step comes after any wrap steps, so a wrapped row uses 0.4 plus 0.3
                ' for each extra line.
                YPos = YPos - 0.4
            Next soc

            If BlnCreaGrigliaPDF Then
                CreaGrigliaClassificaSocieta(pdf, YPos, startY)
            End If
            .EndPage()

            AggiungiFondoPagina(pdf)

            .ClosePDFFile()
        End With
        Return True
    End Function

    ''' <summary>
    ''' Esportazione della classifica
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso del file pdf da creare</param>
    ''' <returns></returns>
    Public Function ExpPDFClassificaSplint(ByRef StrPercorsoFilePdf As String,
                                           ByRef blnSplint As Boolean,
                                           Optional ByRef tutte As Boolean = True,
                                           Optional ByVal categoria As DatiCategoria = Nothing,
                                           Optional ByVal include As List(Of DatiAtleta) = Nothing) As Boolean
        Dim dtstampa As DateTime = DateTime.Now
        Dim YPos As Single
        Dim totDigit As Boolean
        ' Unicode mode passes every argument to the STD exporter, including blnSplint.
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return STD.StdPdf.Instance.ExpPDFClassificaSplint(StrPercorsoFilePdf, blnSplint, tutte, categoria, include)
        End If
        Dim pdf As New clsPDFCreator
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With pdf
            If Not InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica")) Then
                Return False
            End If

            SetFontsImmagini(pdf)

            .BeginPage()

            AggiungiNumeroPagina(pdf)
            AggiungiIntestazione(pdf, LMP.T("CLASSIFICA"), Gara, dtstampa)

            YPos = 25.6
            ' totDigit starts False and is handed, shared, to every category call.
            totDigit = False

            ' With tutte, every category is printed in turn on the shared YPos; otherwise only the
            ' given categoria is printed. include is passed on unchanged in both cases.
            If tutte Then
                For Each cat In Gara.Categorie.Values
                    CreaPDFClassificaCategoriaSplint(pdf, cat, YPos, totDigit, dtstampa, include)
                Next
            Else
                CreaPDFClassificaCategoriaSplint(pdf, categoria, YPos, totDigit, dtstampa, include)
            End If

            .EndPage()
            AggiungiFondoPagina(pdf)
            .ClosePDFFile()
        End With

        Return True
    End Function

    ''' <summary>
    ''' Esporta la classifica di un punto radio
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso del file pdf da creare</param>
    ''' <param name="punto">Punto radio da stampare</param>
    ''' <returns></returns>
    Public Function ExpPDFClassificaPuntoRadio(ByRef StrPercorsoFilePdf As String,
                                               punto As PuntoRadioTemp,
                                               Optional categoria As DatiCategoria = Nothing,
                                               Optional ByRef unaCategoriaPerPagina As Boolean = False) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            ' The STD exporter takes its own PuntoRadioTemp type, so Codice, Descrizione and
            ' Passaggio are copied into a new one.
            Dim pr As New STD.PuntoRadioTemp
            pr.Codice = punto.Codice
            pr.Descrizione = punto.Descrizione
            pr.Passaggio = punto.Passaggio
            Return STD.StdPdf.Instance.ExpPDFClassificaPuntoRadio(StrPercorsoFilePdf, pr, categoria, unaCategoriaPerPagina)
        End If

        Dim dtstampa As DateTime = DateTime.Now
        Dim YPos As Single
        Dim pdf As New clsPDFCreator

        ' When no category is given, every category of the race is printed.
        Dim StampaTutte = (categoria Is Nothing)

        With pdf
            If Not InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica Punto Radio")) Then
                Return False
            End If

            SetFontsImmagini(pdf)

            If MyEngine.Instance.Opzioni.StampaBandiera Then
                ' With flags enabled, ASCII85 encoding is switched on and the nation images for
                ' all the race's athletes are registered before the first page begins.
                pdf.EncodeASCII85 = True
                SetImmaginiNazioni(pdf, Gara.Atleti.Values.ToArray)
            End If

            .BeginPage()

            AggiungiNumeroPagina(pdf)
            Dim TestoTitolo As String = LMP.T("Classifica Punto Radio {0}", punto.CodiceEx)
            ' Repeat passes through the same point are marked in the title: Passaggio 2 appends
            ' (#2), while pass 1 adds nothing.
            If punto.Passaggio > 1 Then
                TestoTitolo = String.Format("{0}(#{1})", TestoTitolo, punto.Passaggio)
            End If
            AggiungiIntestazione(pdf, TestoTitolo, Gara, dtstampa)

            YPos = 25.6

            Dim cambioPagina As Boolean = False

            If StampaTutte Then
                Dim numCat As Integer = 0
                For Each cat In Gara.Categorie.Values
                    ' numCat counts every category, including ones skipped below. It is compared
                    ' with the total so that no break follows the last category.
                    numCat = numCat + 1
                    Dim temp = Gara.ClassificaPuntoRadio(cat, punto.CodiceEx)
                    ' Categories with no results are skipped only when NonStampareCatVuote is set.
                    ' Otherwise the helper is still called with the empty list.
                    If temp.Count <= 0 AndAlso MyEngine.Instance.Opzioni.NonStampareCatVuote Then
                        Continue For
                    End If

                    CreaPDFClassificaCategoriaPuntoRadio(pdf, TestoTitolo, temp, punto, cat, YPos, cambioPagina, dtstampa)
                    ' A per-category page break needs three things: the option is set, something
                    ' was drawn (YPos has moved from 25.6), and categories remain. The new page's
                    ' heading takes its text from GetTestoClassifica(False), not from TestoTitolo.
                    If unaCategoriaPerPagina And Not YPos = 25.6 And numCat < Gara.Categorie.Count Then
                        .EndPage()
                        .BeginPage()
                        AggiungiNumeroPagina(pdf)
                        AggiungiIntestazione(pdf, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, dtstampa)
                        YPos = 25.6
                    End If

                    ' Modificata is cleared for each category that reached the helper. Skipped
                    ' empty categories keep their flag.
                    cat.Modificata = False
                Next
            Else
                If Not categoria Is Nothing Then
                    Dim temp = Gara.ClassificaPuntoRadio(categoria, punto.CodiceEx)
                    CreaPDFClassificaCategoriaPuntoRadio(pdf, TestoTitolo, temp, punto, categoria, YPos, cambioPagina, dtstampa)
                End If
            End If

            .EndPage()
            AggiungiFondoPagina(pdf)
            .ClosePDFFile()
        End With

        Return True

    End Function

    ''' <summary>
    ''' Exports a knockout ranking taken from DatiKhockoutStampa through the usual page sequence,
    ''' registering nation flags when StampaBandiera is on. The category handed to the helper is
    ''' CatQ1, or CatFinale when CatQ1 is Nothing.
    ''' </summary>
    Public Function ExpPDFClassificaKnockout(ByRef StrPercorsoFilePdf As String, dati As DatiKhockoutStampa) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return STD.StdPdf.Instance.ExpPDFClassificaKnockout(StrPercorsoFilePdf, dati)
        End If

        Dim dtstampa As DateTime = DateTime.Now
        Dim YPos As Single
        Dim pdf As New clsPDFCreator

        With pdf
            If Not InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica") & " Knockout") Then
                Return False
            End If

            SetFontsImmagini(pdf)

            If MyEngine.Instance.Opzioni.StampaBandiera Then
                pdf.EncodeASCII85 = True
                SetImmaginiNazioni(pdf, Me.Gara.Atleti.Values.ToArray)
            End If

            .BeginPage()

            AggiungiNumeroPagina(pdf)
            Dim TestoTitolo As String = LMP.T("Classifica")

            AggiungiIntestazione(pdf, TestoTitolo, Me.Gara, dtstampa)
            YPos = 25.6

            Dim cambioPagina As Boolean = False

            ' The ranking is fetched once and drawn by a single helper call on the first page.
            Dim classifica = dati.GetClassifica()
            Dim cat As DatiCategoria = dati.CatQ1
            If cat Is Nothing Then cat = dati.CatFinale

            CreaPDFClassificaKnockout(pdf, TestoTitolo, classifica, cat, YPos, cambioPagina, dtstampa)

            .EndPage()
            AggiungiFondoPagina(pdf)
            .ClosePDFFile()

        End With

        Return True

    End Function
#End Region

#Region "Split"
    ''' <summary>
    ''' Exports per-society split rankings, either for every registered society or for the given
    ''' one. Each society is drawn through the overload that works on an already open pdf.
    ''' </summary>
    Public Function ExpPDFSplitSocieta(ByRef StrPercorsoFilePdf As String,
                                       Optional ByRef tutte As Boolean = True,
                                       Optional ByVal societa As DatiSocieta = Nothing) As Boolean
        Dim dtstampa As DateTime = DateTime.Now
        Dim YPos As Single
#Disable Warning IDE0059 ' Il valore assegnato al simbolo non viene utilizzato
        Dim cambioPagina As Boolean
#Enable Warning IDE0059 ' Il valore assegnato al simbolo non viene utilizzato
        Dim TestoTitolo, TestoClassifica As String

        ' Unicode mode delegates before the pdf object is created.
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return STD.StdPdf.Instance.ExpPDFSplitSocieta(StrPercorsoFilePdf, tutte, societa)
        End If

        Dim pdf As New clsPDFCreator
        TestoTitolo = LMP.T("SPLIT SOCIETA'")

        With pdf
            If Not InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica")) Then
                Return False
            End If

            ' GetPosizioniSplit is called for every category before any drawing, and its return
            ' value is discarded.
            For Each cat In Gara.Categorie.Values
                Gara.GetPosizioniSplit(cat)
            Next

            SetFontsImmagini(pdf)

            .BeginPage()

            AggiungiNumeroPagina(pdf)
            AggiungiIntestazione(pdf, TestoTitolo, Me.Gara, dtstampa)

            YPos = 25.6
            cambioPagina = False

            If tutte Then
                ' The societies come from Me.Gara.GetSocietaIscritte with no ordering argument,
                ' unlike the envelope export.
                Dim soc = Me.Gara.GetSocietaIscritte
                Dim numSoc As Integer = 0
                For Each s In soc
                    numSoc = numSoc + 1
                    ExpPDFSplitSocieta(pdf, TestoTitolo, s, YPos, cambioPagina, dtstampa)
                    ' The one-per-page break follows the UnaCategoriaPerPagina option but applies
                    ' per society. As in the radio-point export, it requires a non-empty page and
                    ' at least one society still to print.
                    If MyEngine.Instance.Opzioni.UnaCategoriaPerPagina And Not YPos = 25.6 And numSoc < soc.Count Then
                        .EndPage()
                        .BeginPage()
                        AggiungiNumeroPagina(pdf)
                        TestoClassifica = Prints.STD.StdPdf.Instance.GetTestoClassifica(False)
                        AggiungiIntestazione(pdf, TestoClassifica, Me.Gara, dtstampa)
                        YPos = 25.6
                    End If
                Next
            Else
                ExpPDFSplitSocieta(pdf, TestoTitolo, societa, YPos, cambioPagina, dtstampa)
            End If

            .EndPage()
            AggiungiFondoPagina(pdf)
            .ClosePDFFile()
        End With

        Return True

    End Function
#End Region
End Class
