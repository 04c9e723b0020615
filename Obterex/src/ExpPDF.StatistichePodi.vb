' Builds this race's PDF reports with clsPDFCreator: per-nation entry counts, the chronological
' arrival list, MTBO number labels, category podiums, statistics by first control, and the
' multiday podium. Each public method first hands the job to StdPdf.Instance when the
' StampaUnicode option is set. Otherwise it opens the file through PDF.InizializzaPDF, loads fonts
' and, if enabled, flag images, then writes rows while moving Y down the page. A NuovaPag-style
' flag tracks whether a page is open, so that every BeginPage is matched by one EndPage before
' ClosePDFFile. The race data comes from Gara, and the settings come from
' MyEngine.Instance.Opzioni.
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Drawing.Imaging
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers
Imports LabM = Obterex.Langs.LabDictionary

Partial Public Class ExpPDF

    ''' <summary>
    ''' Counts the non-vacant athletes for each club nation, sorts those counts, and adds two
    ''' summary rows. It then prints everything as rows flowing down columns, with up to four
    ''' columns on a page.
    ''' </summary>
    Public Function StampaStatisticheNazioni(ByVal StrPercorsoFilePdf As String) As Boolean
        ' With Unicode printing enabled, the StdPdf implementation produces the whole report and
        ' its result is returned as is.
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Prints.STD.StdPdf.Instance.StampaStatisticheNazioni(StrPercorsoFilePdf)
        End If
        ' A single timestamp is taken once and passed to every page header, so all pages show the
        ' same generation time.
        Dim gen As DateTime = Date.Now
        Dim DocPDF As New clsPDFCreator
        Dim NuovaPag As Boolean = True
        Dim Y As Single = 25.6
        With DocPDF
            If Not PDF.InizializzaPDF(DocPDF, StrPercorsoFilePdf, LMP.T("Statistiche"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                Return False
            End If

            PDF.SetFontsImmagini(DocPDF)
            If MyEngine.Instance.Opzioni.StampaBandiera Then
                ' ASCII85 encoding is switched on before the flag images are loaded, and only when
                ' flags are printed. The images are built from the nations of all athletes in the
                ' race.
                DocPDF.EncodeASCII85 = True
                PDF.SetImmaginiNazioni(DocPDF, Gara.Atleti.Values.ToArray)
            End If

            .LoadFont("Fnt7", "Arial", clsPDFCreator.pdfFontStyle.pdfItalic)

            Dim totAtleti As Integer = 0
            ' The tally is keyed by NazioneSocieta. For example, athletes ITA, ITA and SUI plus
            ' one vacant entry give ITA=2 and SUI=1, with totAtleti=3.
            Dim nazioni As New Dictionary(Of String, StatNazioni)
            For Each atl In Gara.Atleti.Values
                If atl.Vacante Then Continue For

                If nazioni.ContainsKey(atl.NazioneSocieta) Then
                    nazioni(atl.NazioneSocieta).Tot += 1
                Else
                    nazioni(atl.NazioneSocieta) = New StatNazioni
                    nazioni(atl.NazioneSocieta).Name = atl.NazioneSocieta
                    nazioni(atl.NazioneSocieta).Tot = 1
                End If

                totAtleti += 1
            Next

            Dim ordinale As New List(Of StatNazioni)
            ordinale.AddRange(nazioni.Values)
            ordinale.Sort(New OrdinaStatNazioni)
            ' When no athlete counts, an "ITA" row with Tot 0 is added, so the report is never
            ' empty. In that case the NAZIONI row reports 1.
            If ordinale.Count <= 0 Then
                ordinale.Add(New StatNazioni With {.Name = "ITA"})
            End If

            Dim rigaNazioni As New StatNazioni
            rigaNazioni.Name = LM.T("NAZIONI")
            ' The count is taken before the two summary rows are appended, so it equals the number
            ' of distinct nations.
            rigaNazioni.Tot = ordinale.Count
            ordinale.Add(rigaNazioni)

            Dim atleti As New StatNazioni
            atleti.Name = LM.T("ATLETI")
            atleti.Tot = totAtleti
            ordinale.Add(atleti)

            Dim X As Single = 1
            ' Rows step 0.5 down from 25.2. Once Y drops below 3.5, the next row goes into a new
            ' column 5 to the right, which gives 44 rows per column. Columns start at X = 1, 6, 11
            ' and 16. Moving on to X = 21 ends the page, so a page holds 176 rows. The
            ' Tot./Nazione headings are drawn only above the first column.
            For Each nz In ordinale
                If NuovaPag Then
                    .BeginPage()
                    PDF.AggiungiNumeroPagina(DocPDF)
                    PDF.AggiungiIntestazione(DocPDF, LMP.T("STATISTICHE NAZIONI SOCIETA'"), Gara, gen)
                    NuovaPag = False
                    X = 1
                    Y = 25.6
                    .DrawText(X + 0.5, Y + 0.4, LMP.T("Tot."), "Fnt2", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(X + 1.5, Y + 0.4, LMP.T("Nazione"), "Fnt2", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    Y -= 0.4
                End If

                .DrawText(X + 1, Y, String.Format("{0}", nz.Tot), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                PDF.StampaNazione(DocPDF, nz.Name, X + 1.5, Y)
                Dim elnz As Engine.Dati.ElencoNazione = Nothing
                ' When the code is in the nations list, its ToString is printed as the nation
                ' text. The summary rows, and any unknown codes, fall back to the raw name.
                If Engine.Managers.Elenchi.Instance.Nazioni.TryGetValue(nz.Name, elnz) Then
                    .DrawText(X + 2, Y, elnz.ToString, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                Else
                    .DrawText(X + 2, Y, nz.Name, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                End If

                Y -= 0.5

                If Y < 3.5 Then
                    X += 5
                    Y = 25.2
                    If X > 20 Then
                        .EndPage()
                        NuovaPag = True
                    End If
                End If
            Next

            ' The last page is ended only if still open. When the final row has just filled a
            ' page, EndPage was already called inside the loop.
            If Not NuovaPag Then
                .EndPage()
            End If

            ' The footer is added once, after the last page has ended and before the file is
            ' closed.
            PDF.AggiungiFondoPagina(DocPDF)
            .ClosePDFFile()
        End With

        DocPDF = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Prints the athletes in the order Gara.GetCronologico returns for the chosen situations. Each
    ''' row holds a running number starting at 1 and the arrival time, followed by the optional bib,
    ''' name, club and status columns.
    ''' </summary>
    Public Function StampaCronologico(ByVal StrPercorsoFilePdf As String, ByVal pettorale As Boolean,
                                      ByVal nome As Boolean, ByVal societa As Boolean,
                                      ByVal stato As Boolean, include() As Enums.TypeSituazione) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Prints.STD.StdPdf.Instance.StampaCronologico(StrPercorsoFilePdf, pettorale, nome, societa, stato, include)
        End If
        Dim gen As DateTime = Date.Now
        Dim DocPDF As New clsPDFCreator

        Dim NuovaPag As Boolean = False
        Dim Y As Single = 25.6
        ' x is an Integer, so adding 1.5 to 2 rounds 3.5 to 4 (round half to even). As a result
        ' the time starts at 4. With every option on, the bib is right-aligned at 7, the name
        ' starts at 8, the club at 12 and the status at 16.
        Dim x As Integer = 3
        Dim numAtleti As Integer

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With DocPDF
            If Not PDF.InizializzaPDF(DocPDF, StrPercorsoFilePdf, LMP.T("Cronologico"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                Return False
            End If

            PDF.SetFontsImmagini(DocPDF)
            .LoadFont("Fnt7", "Arial", clsPDFCreator.pdfFontStyle.pdfNormal)

            numAtleti = 1
            ' The first page and its header are created before the loop, so the document has a
            ' headed page even when no athlete is listed. That is also why NuovaPag starts as
            ' False here.
            .BeginPage()
            StampaIntestazioneCronologico(DocPDF, pettorale, nome, societa, stato, gen)
            Y = 25.2
            For Each atl As DatiAtleta In Gara.GetCronologico(include)
                If NuovaPag Then
                    .BeginPage()
                    StampaIntestazioneCronologico(DocPDF, pettorale, nome, societa, stato, gen)
                    Y = 25.2
                    NuovaPag = False
                End If

                x = 2
                .DrawText(x + 1, Y, numAtleti.ToString, "Fnt7", 8, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                x += 1.5
                .DrawText(x, Y, Utils.Instance.TsToString(atl.TempoArrivo), "Fnt7", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                x += 2
                If pettorale Then
                    .DrawText(x + 1, Y, atl.Pettorale.ToString, "Fnt7", 8, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    x += 2
                End If

                If nome Then
                    .DrawText(x, Y, PDF.TroncaStringa(DocPDF, atl.GetNome, 3.9), "Fnt7", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    x += 4
                End If

                If societa Then
                    ' The club code is zero-padded to four digits, so code 12 with club ABC
                    ' becomes "0012-ABC". The text is then cut to fit a width of 3.9.
                    .DrawText(x, Y, PDF.TroncaStringa(DocPDF, String.Format("{0:D4}-{1}", atl.CodiceSocieta, atl.Societa), 3.9),
                              "Fnt7", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    x += 4
                End If

                If stato Then
                    .DrawText(x, Y, Helpers.Instance.GetSituazione(atl.Situazione), "Fnt7", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                End If

                ' Rows are 0.3 apart starting at 25.2, and the page ends once Y drops below 2.
                ' That gives about 78 athletes per page.
                Y -= 0.3
                numAtleti += 1

                If Y < 2 Then
                    .EndPage()
                    NuovaPag = True
                End If
            Next

            ' This skips a second EndPage when the last athlete has exactly filled a page.
            If Not NuovaPag Then
                .EndPage()
            End If

            PDF.AggiungiFondoPagina(DocPDF)
            .ClosePDFFile()
        End With

        DocPDF = Nothing

        Return True
    End Function


    ''' <summary>
    ''' Prints number labels for athletes, chosen by modalita. An A4 page holds two labels, in slots
    ''' 0 and 1. When a5 is set, every label gets its own user-sized page and uses slot 1. The fonts
    ''' and the background come from opzioni.
    ''' </summary>
    Public Function StampaNumeroMTBO(ByVal StrPercorsoFilePdf As String,
                                    ByVal modalita As TipoModalitaEtichetta,
                                    ByVal opzioni As StampaPettorale,
                                    Optional ByVal societa As DatiSocieta = Nothing,
                                    Optional ByVal IntPettoraleMin As Integer = 0,
                                    Optional ByVal IntPettoraleMax As Integer = 0,
                                    Optional ByVal a5 As Boolean = False,
                                    Optional ByVal ordinaPerPettorale As Boolean = True,
                                    Optional categoria As DatiCategoria = Nothing) As Boolean

        If MyEngine.Instance.Opzioni.StampaUnicode Then
            ' The options object is converted with ToCS before being passed to the Unicode
            ' implementation.
            Return Prints.STD.StdPdf.Instance.StampaNumeroMTBO(StrPercorsoFilePdf, modalita, opzioni.ToCS, societa, IntPettoraleMin, IntPettoraleMax, a5, ordinaPerPettorale, categoria)
        End If
        Dim BlnStampaAtleta As Boolean
        Dim BlnNuovaPag As Boolean = True
        Dim DocPdf As New clsPDFCreator
        Dim StrIntestazione As String
        Dim IntNumeroAtletaPagina As Byte

        With DocPdf
            StrIntestazione = "Pettorali / Numeri MTBO"
            ' When a5 is set, the page uses a user size of 14.8 by 21, which is A5 in centimetres.
            ' Otherwise A4 is used.
            If Not PDF.InizializzaPDF(DocPdf, StrPercorsoFilePdf, StrIntestazione, CType(IIf(a5, clsPDFCreator.pdfPaperSize.pdfUser, clsPDFCreator.pdfPaperSize.pdfA4), clsPDFCreator.pdfPaperSize), 14.8, 21, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                ' The cursor is reset before returning on failure.
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Return False
            End If
            ' Each element that is enabled gets its font in two places: in the PDF under a fixed
            ' name, and in classFonts together with its size and bold flag. classFonts is disposed
            ' only after the file is closed.
            Dim classFonts As New HFonts
            Dim doc = DocPdf
            ' ASCII85 encoding is set before the optional background bitmap is loaded.
            DocPdf.EncodeASCII85 = True
            With doc
                If opzioni.stampaNumero Then
                    .LoadFont("fntNumero", opzioni.StrCarNumero, CType(IIf(opzioni.BlnBoldNumero, clsPDFCreator.pdfFontStyle.pdfBold, clsPDFCreator.pdfFontStyle.pdfNormal), clsPDFCreator.pdfFontStyle))
                    classFonts.AggiungiFont(FontStampaPettorale.Numero, opzioni.StrCarNumero, opzioni.IntDimCarNumero, opzioni.BlnBoldNumero)
                End If

                If opzioni.stampaNome Then
                    .LoadFont("fntNome", opzioni.StrCarNome, CType(IIf(opzioni.BlnBoldNome, clsPDFCreator.pdfFontStyle.pdfBold, clsPDFCreator.pdfFontStyle.pdfNormal), clsPDFCreator.pdfFontStyle))
                    classFonts.AggiungiFont(FontStampaPettorale.Nome, opzioni.StrCarNome, opzioni.IntDimCarNome, opzioni.BlnBoldNome)
                End If

                If opzioni.stampaTempo Then
                    .LoadFont("fntTempo", opzioni.StrCarTempo, CType(IIf(opzioni.BlnBoldTempo, clsPDFCreator.pdfFontStyle.pdfBold, clsPDFCreator.pdfFontStyle.pdfNormal), clsPDFCreator.pdfFontStyle))
                    classFonts.AggiungiFont(FontStampaPettorale.Tempo, opzioni.StrCarTempo, opzioni.IntDimCarTempo, opzioni.BlnBoldTempo)
                End If

                If opzioni.stampaIntestazione Then
                    .LoadFont("fntIntestazione", opzioni.StrCarIntestazione, CType(IIf(opzioni.BlnBoldIntestazione, clsPDFCreator.pdfFontStyle.pdfBold, clsPDFCreator.pdfFontStyle.pdfNormal), clsPDFCreator.pdfFontStyle))
                    classFonts.AggiungiFont(FontStampaPettorale.Intestazione, opzioni.StrCarIntestazione, opzioni.IntDimCarIntestazione, opzioni.BlnBoldIntestazione)
                End If

                If opzioni.stampaCodiceSocieta Then
                    .LoadFont("fntArial", "Arial", clsPDFCreator.pdfFontStyle.pdfNormal)
                End If

                If opzioni.stampaBarCode Then
                    .LoadFont("fntBarcode", "BARCODE", clsPDFCreator.pdfFontStyle.pdfNormal)
                End If

                If opzioni.stampaSfondo Then
                    ' The background is first converted to a temporary BMP because it is loaded as
                    ' a bitmap. If the conversion fails, no background image is registered and
                    ' printing carries on.
                    Dim temp As String = Utils.Instance.GetTempPath("Sfondo.bmp")
                    If Evnovo.Image.ImgLib.ConvertToBmp(opzioni.StrSfondo, temp) Then
                        .LoadImgFromBMPFile("ImgSfondo", temp, clsPDFCreator.pdfColorSpace.pdfRGB)
                    End If
                End If


                IntNumeroAtletaPagina = 0
                ' All athletes are copied into a list and sorted either by bib or by club. The
                ' filter below then decides which of them are printed.
                Dim list As New List(Of DatiAtleta)
                list.AddRange(Gara.Atleti.Values)
                If ordinaPerPettorale Then
                    list.Sort(New Compare.OrdinaPettorale)
                Else
                    list.Sort(New Compare.OrdinaPerSocieta)
                End If
                ' The first page is opened up front and BlnNuovaPag is cleared. If no athlete
                ' passes the filter, that page is ended empty at the end.
                .BeginPage()
                BlnNuovaPag = False
                For Each DatAtl As Engine.Dati.DatiAtleta In list
                    ' The Societa mode needs both the club code and the nation to match. The
                    ' Pettorali range includes both ends, so min 10 and max 20 prints bibs 10
                    ' through 20, and the default 0/0 selects only bib 0. The Categoria mode
                    ' compares category names.
                    Select Case modalita
                        Case TipoModalitaEtichetta.Tutte
                            BlnStampaAtleta = True
                        Case TipoModalitaEtichetta.Societa
                            If DatAtl.CodiceSocieta = societa.Codice AndAlso DatAtl.NazioneSocieta = societa.Nazione Then
                                BlnStampaAtleta = True
                            Else
                                BlnStampaAtleta = False
                            End If
                        Case TipoModalitaEtichetta.Pettorali
                            If (DatAtl.Pettorale >= IntPettoraleMin And DatAtl.Pettorale <= IntPettoraleMax) Then
                                BlnStampaAtleta = True
                            Else
                                BlnStampaAtleta = False
                            End If
                        Case TipoModalitaEtichetta.Categoria
                            If DatAtl.Categoria = categoria.Nome Then
                                BlnStampaAtleta = True
                            Else
                                BlnStampaAtleta = False
                            End If
                    End Select


                    If BlnStampaAtleta Then
                        ' The page is begun after the filter, so no page is opened for an athlete
                        ' that is skipped.
                        If BlnNuovaPag Then
                            .BeginPage()
                            BlnNuovaPag = False
                        End If

                        ' The slot is 0 or 1 on A4, alternating with each printed athlete. With a5
                        ' it is always 1.
                        NumeroMTBO(DocPdf, CType(IIf(a5, 1, IntNumeroAtletaPagina), Byte), opzioni, DatAtl)

                        IntNumeroAtletaPagina += 1

                        ' On A4 the page is closed after the second label. With a5 it is closed
                        ' after every label.
                        If IntNumeroAtletaPagina = 2 Or a5 Then
                            IntNumeroAtletaPagina = 0
                            .EndPage()
                            BlnNuovaPag = True
                        End If

                    End If
                Next
                ' An open page is ended only if the last label did not already close it.
                If BlnNuovaPag = False Then .EndPage()
                .ClosePDFFile()

            End With
            classFonts.Dispose()
        End With
        Return True

    End Function

    ''' <summary>
    ''' Writes the podium part of every category's classification onto shared pages, starting from
    ''' one page opened here. Score races and other race types use different classification
    ''' routines.
    ''' </summary>
    Public Function StampaPodi(ByVal StrPercorsoFilePdf As String) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Prints.STD.StdPdf.Instance.StampaPodi(StrPercorsoFilePdf)
        End If
        Dim gen As DateTime = Date.Now
        Dim DocPDF As New clsPDFCreator
        Dim NuovaPag As Boolean = True
        Dim Y As Single = 25.6
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With DocPDF
            If Not PDF.InizializzaPDF(DocPDF, StrPercorsoFilePdf, "Podio", clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                Return False
            End If

            PDF.SetFontsImmagini(DocPDF)
            ' Flag images are embedded only when the flag option is on, and they are built from
            ' every athlete's nation.
            If MyEngine.Instance.Opzioni.StampaBandiera Then
                DocPDF.EncodeASCII85 = True
                PDF.SetImmaginiNazioni(DocPDF, Gara.Atleti.Values.ToArray)
            End If

            .BeginPage()
            PDF.AggiungiNumeroPagina(DocPDF)
            PDF.AggiungiIntestazione(DocPDF, LMP.T("PODIO"), Gara, gen)
            Y = 25.6
            ' Y and NuovaPag are handed to each category routine. The page opened above is the
            ' starting point for the first category.
            NuovaPag = False

            For Each cat As DatiCategoria In Gara.Categorie.Values
                ' Score races go to the score routine, which works directly on the category. Other
                ' races first get positions from GetPosizioni, with points shown according to
                ' MostraPunti. In both cases True is passed as the last flag.
                If Gara.TipoGara = Enums.TypeGara.Score Then
                    CreaPDFClassificaCategoriaScore(DocPDF, cat, Y, NuovaPag, gen, True)
                Else
                    Dim classifica As List(Of DatiAtleta) = Gara.GetPosizioni(cat, Helpers.Instance.MostraPunti)
                    CreaPDFClassificaCategoria(DocPDF, classifica, cat, "", Y, NuovaPag, gen, True, Helpers.Instance.MostraPunti, "")
                End If
            Next

            ' One EndPage closes the document's last page. No NuovaPag check is made here.
            .EndPage()
            PDF.AggiungiFondoPagina(DocPDF)
            .ClosePDFFile()
        End With

        DocPDF = Nothing

        Return True

    End Function


    ''' <summary>
    ''' Groups the courses by their first control. For each control it lists the courses, their
    ''' athlete counts and a total. Two columns are used, placed 10.5 apart on each page.
    ''' </summary>
    Public Function StampaStatistichePrimoPunto(ByVal StrPercorsoFilePdf As String) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Prints.STD.StdPdf.Instance.StampaStatistichePrimoPunto(StrPercorsoFilePdf)
        End If
        Dim gen As DateTime = Date.Now
        Dim DocPDF As New clsPDFCreator
        Dim NuovaPag As Boolean = True
        Dim Y As Single = 25.6
        Dim page As Integer
        With DocPDF
            If Not PDF.InizializzaPDF(DocPDF, StrPercorsoFilePdf, LMP.T("Statistiche"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                Return False
            End If

            PDF.SetFontsImmagini(DocPDF)
            .LoadFont("Fnt7", "Arial", clsPDFCreator.pdfFontStyle.pdfItalic)
            ' Courses without controls are skipped. For example, courses A [31,45], B [31,50] and
            ' C [40] give 31 → A, B and 40 → C.
            Dim partenza As New Dictionary(Of Integer, List(Of DatiPercorso))
            For Each percorso In Gara.Percorsi.Values
                If percorso.NumeroPunti <= 0 Then Continue For

                Dim prima As Integer = percorso.SequenzaPunti(0)
                Dim lista As New List(Of DatiPercorso)

                If Not partenza.TryGetValue(prima, lista) Then
                    lista = New List(Of DatiPercorso)
                    partenza(prima) = lista
                End If

                lista.Add(percorso)
            Next
            ' page acts as a column switch. When a break is needed and page is 1, a new page is
            ' started and page becomes 0, the left column. Otherwise page becomes 1, the right
            ' column on the same page, and headings are redrawn at offset 10.5.
            page = 1
            For Each p In partenza.Keys
                Dim primaVolta As Boolean = True
                Dim totAtleti As Integer = 0
                Dim lista = partenza(p)
                Dim ultimo As DatiPercorso = Nothing
                ' The last course of the group is remembered so that the group total is printed
                ' right after it.
                If lista.Count > 0 Then ultimo = lista.Item(lista.Count - 1)
                For Each percorso In lista
                    If NuovaPag Then
                        If page = 1 Then
                            .BeginPage()
                            PDF.AggiungiNumeroPagina(DocPDF)
                            PDF.AggiungiIntestazione(DocPDF, LMP.T("STATISTICHE PRIMO PUNTO"), Gara, gen)
                            page = 0
                        Else
                            page = 1
                        End If

                        NuovaPag = False
                        Y = 25.6
                        .DrawText(2 + (page * 10.5), Y, LMP.T("Punto"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                        .DrawText(3.5 + (page * 10.5), Y, LMP.T("Atleti"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                        .DrawText(5 + (page * 10.5), Y, LMP.T("Percorso"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                        Y -= 0.6
                    End If
                    ' The control number is written only on the group's first row. If a group runs
                    ' over a column break, the number is not repeated.
                    If primaVolta Then
                        ' With Option Strict Off, the integer control number is converted to text
                        ' for DrawText. The counts at 441 and 447 are converted the same way.
                        .DrawText(2.5 + (page * 10.5), Y, p, "Fnt7", 11, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                        primaVolta = False
                    End If

                    Dim atleti = Gara.GetAtletiPercorso(percorso)
                    totAtleti += atleti.Count

                    .DrawText(4.3 + (page * 10.5), Y, atleti.Count, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(5.1 + (page * 10.5), Y, percorso.Nome, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

                    If percorso Is ultimo Then
                        Y -= 0.5
                        .DrawText(5.1 + (page * 10.5), Y, LMP.T("Totale"), "Fnt7", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                        .DrawText(4.3 + (page * 10.5), Y, totAtleti, "Fnt7", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    End If

                    Y -= 0.5

                    ' A page is ended only when the right column is full. When the left column
                    ' fills, printing moves on to the right column of the same page.
                    If Y < 3.5 Then
                        If page = 1 Then .EndPage()
                        NuovaPag = True
                    End If
                Next
                ' An extra half-row gap separates one first-control group from the next.
                Y -= 0.5
            Next

            ' The final EndPage is skipped only when a full right column has already ended the
            ' page. The same applies when no group exists, because then no page was ever begun.
            If Not (NuovaPag And page = 1) Then
                .EndPage()
            End If

            PDF.AggiungiFondoPagina(DocPDF)
            .ClosePDFFile()

        End With

        DocPDF = Nothing

        Return True
    End Function

    ''' <summary>
    ''' Works like StampaPodi but prints the multiday podium of each category. classificaPunti is
    ''' passed on to choose the points classification, and only Y is shared with the category
    ''' routine.
    ''' </summary>
    Public Function StampaPodiMD(ByVal StrPercorsoFilePdf As String, ByVal classificaPunti As Boolean) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Prints.STD.StdPdf.Instance.StampaPodiMD(StrPercorsoFilePdf, classificaPunti)
        End If
        Dim gen As DateTime = Date.Now
        Dim DocPDF As New clsPDFCreator
        Dim NuovaPag As Boolean = True
        Dim Y As Single = 25.6

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With DocPDF
            If Not PDF.InizializzaPDF(DocPDF, StrPercorsoFilePdf, "Podio", clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                Return False
            End If

            PDF.SetFontsImmagini(DocPDF)
            If MyEngine.Instance.Opzioni.StampaBandiera Then
                DocPDF.EncodeASCII85 = True
                PDF.SetImmaginiNazioni(DocPDF, Gara.Atleti.Values.ToArray)
            End If

            .BeginPage()
            PDF.AggiungiNumeroPagina(DocPDF)
            PDF.AggiungiIntestazione(DocPDF, LMP.T("PODIO MULTIDAYS"), Gara, gen)
            Y = 25.6
            NuovaPag = False

            For Each cat As DatiCategoria In Gara.Categorie.Values
                ExpPDFPodioCategoriaMD(DocPDF, cat, Y, gen, classificaPunti)
            Next

            ' The last page is ended unconditionally. The category routine receives no page flag.
            .EndPage()
            PDF.AggiungiFondoPagina(DocPDF)
            .ClosePDFFile()

        End With

        DocPDF = Nothing

        Return True
    End Function
End Class
