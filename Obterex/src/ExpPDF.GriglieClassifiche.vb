' Exports start grids, free-start grids and result rankings (standard, score, trail and pursuit)
' as A4 portrait PDFs built with clsPDFCreator. Most exports first hand the whole job to StdPdf
' when the Unicode print option is on, and use this legacy path only otherwise. The legacy path
' runs in a fixed order: InizializzaPDF, then fonts and optional flag images, then BeginPage with
' page number and header, then the category loop, then EndPage, the footer and ClosePDFFile.
' Inside the loop, per-category renderers share one vertical cursor y (reset to 25.6 on each new
' page) and an entro flag. They also share the Gara data, whose categories are walked in
' dictionary order.
Imports System.IO
Imports Obterex.Prints.STD
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Compare
Imports Obterex.Engine.Extends
Imports System.Drawing.Text
Imports Obterex.Prints
Imports PdfSharp

Partial Public Class ExpPDF

#Region "Griglie e Numeri gara"

    ''' <summary>
    ''' Prints the start grid, or the registration list when listaIscritti is set. With tutte True
    ''' it prints every category whose grid printing is enabled; otherwise it prints only the given
    ''' categoria, or nothing if that is Nothing. It returns False only when the PDF cannot be
    ''' initialised.
    ''' </summary>
    Public Function EsportaGrigliaCategorie(ByRef StrPercorsoFilePdf As String, Optional ByRef tutte As Boolean = True, Optional categoria As DatiCategoria = Nothing, Optional ByRef unaCategoriaPerPagina As Boolean = False, Optional ByVal stampaVacanti As Boolean = True, Optional stampaTempoGriglia As Boolean = False, Optional listaIscritti As Boolean = False, Optional stampaGareMD As Boolean = False) As Boolean

        'Se è attiva la versione Unicode, esportiamo tramite StdPdf.
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            ' The arguments are passed through unchanged, so the Unicode export and this legacy
            ' path accept the same options.
            Return StdPdf.Instance.EsportaGrigliaCategorie(StrPercorsoFilePdf, tutte, categoria, unaCategoriaPerPagina, stampaVacanti, stampaTempoGriglia, listaIscritti, stampaGareMD)
        End If

        Dim data As DateTime = DateTime.Now
        Dim doc As New clsPDFCreator
        ' The wait cursor stays on while the file is built and goes back to the default just
        ' before the final Return True.
        Cursor.Current = Cursors.WaitCursor

        ' The document title and the header text below both switch between "Lista Iscritti" and
        ' "Griglia" on the same listaIscritti flag.
        If PDF.InizializzaPDF(doc, StrPercorsoFilePdf, IIf(listaIscritti, LMP.T("Lista Iscritti"), LMP.T("Griglia")), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) = False Then Return False

        PDF.SetFontsImmagini(doc)
        ' ASCII85 encoding is switched on before the nation images for every athlete are
        ' registered, so the flag images are added in that encoding.
        If MyEngine.Instance.Opzioni.StampaBandiera Then
            doc.EncodeASCII85 = True
            PDF.SetImmaginiNazioni(doc, Gara.Atleti.Values.ToArray)
        End If
        Dim titolo As String = IIf(listaIscritti, LMP.T("LISTA ISCRITTI"), LMP.T("GRIGLIA DI PARTENZA"))

        With doc
            .BeginPage()                                 'create a page in the pdf

            ' The timestamp is taken again once the page is open, and this value is the one passed
            ' to every header and category renderer.
            data = Now
            'Aggiungi numero pagina
            PDF.AggiungiNumeroPagina(doc)

            'aggiungiamo l'intestazione
            PDF.AggiungiIntestazione(doc, titolo, Gara, data)

            ' Vertical start of the body under the header. Page-break checks also use 25.6 as a
            ' marker meaning the current page has nothing drawn below the header yet.
            Dim y As Single = 25.6
            ' Shared by every CreaGrigliaPDFCategoria call in this export, so its state carries
            ' from one category to the next instead of being reset per category.
            Dim entro As Boolean = False

            If tutte = True Then

                ' Zero-based position of the current category in Gara.Categorie. It is incremented
                ' on both the skip path and the normal path, so it always matches the loop index.
                Dim n As Integer = 0
                For Each categoria In Gara.Categorie.Values

                    ' Categories with grid printing disabled still advance n, so the "last
                    ' category" test below keeps referring to the last entry of the dictionary.
                    If Prints.STD.StdPdf.Instance.IsEnableStampaGriglie(categoria) = False Then
                        n += 1
                        Continue For
                    End If
                    CreaGrigliaPDFCategoria(doc, categoria, y, entro, data, stampaVacanti, stampaTempoGriglia, listaIscritti, stampaGareMD, "")

                    ' A new page is started only when y has moved off 25.6 and this is not the
                    ' last category. Example with 3 categories: after the third, n is 2, which
                    ' equals Count - 1, so no empty trailing page is opened.
                    If unaCategoriaPerPagina = True And y <> 25.6 And n <> Gara.Categorie.Values.Count - 1 Then
                        .EndPage()                               'close the page
                        .BeginPage()                             'create a page in the pdf

                        'Aggiungi numero pagina
                        PDF.AggiungiNumeroPagina(doc)

                        'aggiungiamo l'intestazione
                        PDF.AggiungiIntestazione(doc, titolo, Gara, data)
                        y = 25.6
                    End If
                    n += 1
                Next

            Else

                ' In the single-category path stampaGareMD is always passed as False, whatever the
                ' caller asked for.
                If categoria IsNot Nothing Then CreaGrigliaPDFCategoria(doc, categoria, y, entro, data, stampaVacanti, stampaTempoGriglia, listaIscritti, False, "")

            End If

            ' The last page must be closed before the footer is added and the file is written.
            .EndPage()                                   'close the page and write the lines to the buffer

            ' Fondo pagina
            PDF.AggiungiFondoPagina(doc)
            .ClosePDFFile()                              'close the PDF file
        End With
        Cursor.Current = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Prints one row per athlete of every category marked PartenzaLibera, ordered as asked. With
    ''' ragruppaPerCategoria the athletes are grouped per category; otherwise all of them go into
    ''' one merged list. It returns False only if initialisation fails.
    ''' </summary>
    Public Function EsportaGrigliaPartenzaLibera(ByRef StrPercorso As String, ordine As TipoOrdine, ragruppaPerCategoria As Boolean) As Boolean

        'Se è attiva la versione Unicode, esportiamo tramite StdPdf
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return StdPdf.Instance.EsportaGrigliaPartenzaLibera(StrPercorso, ordine, ragruppaPerCategoria)

        Dim data As DateTime = DateTime.Now

        Dim doc As New clsPDFCreator

        ' Rows start at 25.6 and move down 0.4 each, the same body start the other exports use.
        Dim y As Single = 25.6
        ' Multi-course races get an extra course column, and the society and category columns are
        ' narrowed to make room for it.
        Dim multiPercorso As Boolean = Gara.MultiPercorso
        Dim entroViaGriglia As Boolean

        If PDF.InizializzaPDF(doc, StrPercorso, LMP.T("Griglia"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) = False Then Return False

        'MANDARE IN LOOP TUTTE LE CATEGORIE CON PARTENZALIBERA = TRUE
        PDF.SetFontsImmagini(doc)
        With doc
            .BeginPage()                                 'create a page in the pdf
            PDF.AggiungiNumeroPagina(doc)
            PDF.AggiungiIntestazione(doc, LMP.T("GRIGLIA PARTENZE LIBERE"), Gara.DescrizioneGara, Gara.DataGara, data)
            ' The grid header and the page-end grid helper both receive this flag set to True
            ' immediately before each call.
            entroViaGriglia = True
            ' Column headings are drawn at height 26, just above the first row at 25.6.
            PDF.IntestazioneGriglia(doc, entroViaGriglia, multiPercorso, 26)

            For Each categoriaP In Gara.Categorie.Values
                If categoriaP.PartenzaLibera = False Then Continue For

                Dim lista As List(Of DatiAtleta)
                ' With grouping, each free-start category contributes its own sorted block.
                ' Without grouping, the first free-start category builds the full merged list from
                ' all such categories, and the Exit For at the end of the outer loop stops after
                ' that one pass. Example: free-start A and B, not grouped, gives one list A+B
                ' sorted together.
                If ragruppaPerCategoria Then
                    lista = Gara.GetAtletiCategoria(categoriaP)
                Else
                    lista = New List(Of DatiAtleta)
                    For Each categoria In Gara.Categorie.Values
                        If categoria.PartenzaLibera = False Then Continue For
                        lista.AddRange(Gara.GetAtletiCategoria(categoria))
                    Next
                End If

                ' Any other TipoOrdine leaves the list in the order GetAtletiCategoria returned
                ' it.
                Select Case ordine
                    Case TipoOrdine.Nome
                        lista.Sort(New OrdinaPerNome)
                    Case TipoOrdine.Pettorale
                        lista.Sort(New OrdinaPettorale)
                    Case TipoOrdine.Callero
                        lista.Sort(New OrdinaCard)
                End Select

                For Each c In lista
                    ' An empty time template is printed at the left of each row.
                    .DrawText(1.6, y, "  :   :  ", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    .DrawText(3.2, y, $"{c.Pettorale}", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    .DrawText(4.4, y, $"{c.CalleRo}", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    ' Names are upper-cased, trimmed and cut to width 4.1 so they do not run into
                    ' the society column at 10.2.
                    .DrawText(6.1, y, PDF.TroncaStringa(doc, Trim(UCase(c.GetNome)), 4.1), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    ' Society width is 3.9 on multi-course layouts so that it ends at 14.1, before
                    ' the category column at 14.3. On single-course layouts it gets 4.8, ending at
                    ' 15.0.
                    .DrawText(10.2, y, PDF.TroncaStringa(doc, Trim(c.Societa), IIf(multiPercorso, 3.9, 4.8)), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    ' Multi-course rows put the category at 14.3 (width 1.8) and the course at
                    ' 16.1 (width 1.6). Single-course rows put the category alone at 15.3 with
                    ' width 2.5.
                    If multiPercorso Then
                        .DrawText(14.3, y, PDF.TroncaStringa(doc, Gara.GetNomeCategoria(Trim(c.Categoria)), 1.8), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                        .DrawText(16.1, y, PDF.TroncaStringa(doc, Trim(c.Percorso), 1.6), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    Else
                        .DrawText(15.3, y, PDF.TroncaStringa(doc, Gara.GetNomeCategoria(Trim(c.Categoria)), 2.5), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    End If

                    ' Without the PDF grid option, each row gets three bracket boxes at 17.8, 18.4
                    ' and 19. With the option on, CreaGrigliaGriglie draws the grid for the page
                    ' instead, just before each page break and at the end.
                    If BlnCreaGrigliaPDF = False Then
                        .DrawText(17.8, y, "[  ]", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                        .DrawText(18.4, y, "[  ]", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                        .DrawText(19, y, "[  ]", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    End If
                    ' Starting from 25.6 and dropping 0.4 per row, a page holds about 60 rows
                    ' before y falls below 2.
                    y -= 0.4

                    'Controllo se sono arrivato alla fine della pagina
                    If y < 2 Then

                        'Griglie alla fine della pagina della griglia
                        If BlnCreaGrigliaPDF Then

                            ' The grid has to be drawn before EndPage, while the page being
                            ' finished is still open.
                            entroViaGriglia = True
                            PDF.CreaGrigliaGriglie(doc, y, entroViaGriglia, multiPercorso)

                        End If

                        .EndPage()                                   'close the page and write the lines to the buffer
                        .BeginPage()                                 'create a page in the pdf

                        'Aggiungi numero pagina
                        PDF.AggiungiNumeroPagina(doc)

                        'aggiungiamo l'intestazione
                        PDF.AggiungiIntestazione(doc, LMP.T("GRIGLIA PARTENZE LIBERE"), Gara.DescrizioneGara, Gara.DataGara, data)

                        ' Every new page repeats the number, header and column headings, so rows
                        ' always sit under headings.
                        entroViaGriglia = True
                        PDF.IntestazioneGriglia(doc, entroViaGriglia, multiPercorso, 26)

                        y = 25.6

                    End If

                Next

                ' Without grouping, the single merged list has already covered every free-start
                ' category, so the outer loop must not repeat it.
                If ragruppaPerCategoria = False Then Exit For
            Next

            ' This closes the grid for the last, partly filled page, using the y reached by the
            ' last row.
            If BlnCreaGrigliaPDF Then

                entroViaGriglia = True
                PDF.CreaGrigliaGriglie(doc, y, entroViaGriglia, multiPercorso)

            End If

            ' The last page must be closed before the footer is added and the file is written.
            .EndPage()                                   'close the page and write the lines to the buffer
            'aggiungiamo il fondo pagina
            PDF.AggiungiFondoPagina(doc)

            .ClosePDFFile()                              'close the PDF file
        End With

        ' The result is True whenever initialisation succeeded. This export never changes the
        ' cursor.
        Return True
    End Function

#End Region

    ''' <summary>
    ''' Prints rankings for every category that passes the filters, or for the single given
    ''' categoria. Success is tracked in Esito, so a failed initialisation skips all drawing and
    ''' returns False through the same single exit.
    ''' </summary>
    Public Function ExpPDFClassifica(ByRef StrPercorsoFilePdf As String, Optional ByRef tutte As Boolean = True, Optional ByRef categoria As DatiCategoria = Nothing, Optional ByRef unaCategoriaPerPagina As Boolean = False, Optional ByVal soloModificate As Boolean = False) As Boolean

        'Se è attiva la versione Unicode, esportiamo tramite StdPdf
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return StdPdf.Instance.ExpPDFClassifica(StrPercorsoFilePdf, tutte, categoria, unaCategoriaPerPagina, soloModificate)

        Dim data As DateTime = DateTime.Now
        Dim doc As New clsPDFCreator

        Cursor.Current = Cursors.WaitCursor

        ' It stays True unless InizializzaPDF fails.
        Dim Esito = True

        If PDF.InizializzaPDF(doc, StrPercorsoFilePdf, LMP.T("Classifica"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) = False Then
            Esito = False
        Else

            PDF.SetFontsImmagini(doc)
            If MyEngine.Instance.Opzioni.StampaBandiera Then
                doc.EncodeASCII85 = True
                PDF.SetImmaginiNazioni(doc, Gara.Atleti.Values.ToArray)
            End If

            With doc
                .BeginPage()                                 'create a page in the pdf

                'Aggiungi numero pagina
                PDF.AggiungiNumeroPagina(doc)

                'aggiungiamo l'intestazione
                PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)

                Dim y As Single = 25.6
                Dim entro = False

                If tutte = True Then
                    ' n is incremented at the top of the loop, before any filter, so it counts
                    ' skipped categories too and equals the 1-based position in Gara.Categorie.
                    Dim n As Integer = 0
                    For Each categoriaCorrente In Gara.Categorie.Values
                        n += 1
                        ' Positions are computed once and used both for the empty-category check
                        ' and for rendering.
                        Dim posizioni = Gara.GetPosizioni(categoriaCorrente, Helpers.Instance.MostraPunti)
                        ' Empty categories are dropped only when the NonStampareCatVuote option is
                        ' set. Otherwise an empty ranking is still rendered.
                        If posizioni.Count <= 0 AndAlso MyEngine.Instance.Opzioni.NonStampareCatVuote Then
                            Continue For
                        End If

                        If Prints.STD.StdPdf.Instance.IsEnableStampaClassifica(categoriaCorrente) = False Then Continue For

                        ' With soloModificate, only categories flagged as modified since their
                        ' last print are included.
                        If soloModificate AndAlso Not categoriaCorrente.Modificata Then Continue For

                        ' Categories marked Ludico are left out unless the option to print them is
                        ' enabled.
                        If MyEngine.Instance.Opzioni.StampaClassificaLudico = False AndAlso categoriaCorrente.Ludico Then Continue For

                        ' Statistics are fetched from StdPdf with the same False flag used for the
                        ' header text, so both paths share one computation.
                        Dim statistiche = Prints.STD.StdPdf.Instance.GetStatisticheClassifica(categoriaCorrente, False)
                        CreaPDFClassificaCategoria(doc, posizioni, categoriaCorrente, statistiche, y, entro, data, False, Helpers.Instance.MostraPunti, "")

                        ' No page break follows the last category. Example with 4 categories:
                        ' after the fourth, n is 4, which is not less than 4.
                        If unaCategoriaPerPagina = True And y <> 25.6 And n < Gara.Categorie.Count Then
                            .EndPage()                               'close the page
                            .BeginPage()                             'create a page in the pdf

                            'Aggiungi numero pagina
                            PDF.AggiungiNumeroPagina(doc)

                            'aggiungiamo l'intestazione
                            PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)
                            y = 25.6
                        End If

                        ' Only categories that got past every filter and were rendered are reset.
                        ' Skipped ones keep their Modificata flag, so a later soloModificate
                        ' export still includes them.
                        categoriaCorrente.Modificata = False
                    Next
                Else
                    ' The single-category path renders without any filter and does not clear
                    ' Modificata.
                    If categoria IsNot Nothing Then
                        Dim posizioni = Gara.GetPosizioni(categoria, Helpers.Instance.MostraPunti)
                        Dim statistiche = Prints.STD.StdPdf.Instance.GetStatisticheClassifica(categoria, False)
                        CreaPDFClassificaCategoria(doc, posizioni, categoria, statistiche, y, entro, data, False, Helpers.Instance.MostraPunti, "")
                    End If
                End If
                .EndPage()                                   'close the page and write the lines to the buffer

                ' Fondo pagina
                PDF.AggiungiFondoPagina(doc)

                .ClosePDFFile()                              'close the PDF file
            End With
            ' The cursor is restored only on the success branch, after the file is closed.
            Cursor.Current = Cursors.Default

        End If

        Return Esito
    End Function

    ''' <summary>
    ''' Follows the same flow as ExpPDFClassifica but uses the score renderer. It has no
    ''' empty-category check and no print-enabled check; the renderer is given the category itself
    ''' rather than positions and statistics.
    ''' </summary>
    Public Function ExpPDFClassificaScore(ByRef StrPercorsoFilePdf As String, Optional ByRef tutte As Boolean = True, Optional categoria As DatiCategoria = Nothing, Optional ByRef unaCategoriaPerPagina As Boolean = False, Optional ByVal soloModificate As Boolean = False) As Boolean

        'Se è attiva la versione Unicode, esportiamo tramite StdPdf
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return StdPdf.Instance.ExpPDFClassificaScore(StrPercorsoFilePdf, tutte, categoria, unaCategoriaPerPagina, soloModificate)

        Dim data As DateTime = DateTime.Now
        Dim doc As New clsPDFCreator

        Cursor.Current = Cursors.WaitCursor

        Dim Esito = True

        If PDF.InizializzaPDF(doc, StrPercorsoFilePdf, LMP.T("Classifica"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) = False Then
            Esito = False
        Else

            PDF.SetFontsImmagini(doc)
            If MyEngine.Instance.Opzioni.StampaBandiera Then
                doc.EncodeASCII85 = True
                PDF.SetImmaginiNazioni(doc, Gara.Atleti.Values.ToArray)
            End If

            With doc
                .BeginPage()                                 'create a page in the pdf

                'Aggiungi numero pagina
                PDF.AggiungiNumeroPagina(doc)

                'aggiungiamo l'intestazione
                PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)

                Dim y As Single = 25.6
                Dim entro = False

                If tutte = True Then
                    Dim n As Integer = 0
                    ' The loop reuses the categoria parameter as its variable, so in the
                    ' all-categories path the value passed in is overwritten and not used.
                    For Each categoria In Gara.Categorie.Values
                        n += 1

                        ' Categories skipped by either filter below still advance n and keep their
                        ' Modificata flag.
                        If soloModificate AndAlso Not categoria.Modificata Then Continue For

                        If MyEngine.Instance.Opzioni.StampaClassificaLudico = False AndAlso categoria.Ludico Then Continue For

                        CreaPDFClassificaCategoriaScore(doc, categoria, y, entro, data, False)

                        ' No page break follows the last category, because n equals Count there.
                        If unaCategoriaPerPagina = True And y <> 25.6 And n <> Gara.Categorie.Count Then
                            .EndPage()                               'close the page
                            .BeginPage()                             'create a page in the pdf

                            'Aggiungi numero pagina
                            PDF.AggiungiNumeroPagina(doc)

                            'aggiungiamo l'intestazione
                            PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)
                            y = 25.6
                        End If

                        ' Only rendered categories are marked as printed.
                        categoria.Modificata = False
                    Next
                Else
                    ' In the single-category path Modificata is left unchanged.
                    If categoria IsNot Nothing Then CreaPDFClassificaCategoriaScore(doc, categoria, y, entro, data, False)
                End If
                .EndPage()                                   'close the page and write the lines to the buffer

                ' Fondo pagina
                PDF.AggiungiFondoPagina(doc)

                .ClosePDFFile()                              'close the PDF file
            End With
            Cursor.Current = Cursors.Default

        End If

        Return Esito
    End Function

    ''' <summary>
    ''' Trail Ispirata a Pursuit
    ''' </summary>
    Public Function ExpPDFClassificaTrailOld(ByRef StrPercorsoFilePdf As String, Optional ByRef tutte As Boolean = True, Optional categoria As DatiCategoria = Nothing, Optional ByRef unaCategoriaPerPagina As Boolean = False, Optional ByVal stampaPodio As Boolean = False) As Boolean
        ' The trail export here has no Unicode hand-off and no cursor handling. In the
        ' all-categories path it renders every category with no filters.
        Dim data As DateTime = DateTime.Now

        Dim doc As New clsPDFCreator
        If PDF.InizializzaPDF(doc, StrPercorsoFilePdf, LMP.T("Classifica"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) = False Then Return False

        PDF.SetFontsImmagini(doc)
        If MyEngine.Instance.Opzioni.StampaBandiera Then
            doc.EncodeASCII85 = True
            PDF.SetImmaginiNazioni(doc, Gara.Atleti.Values.ToArray)
        End If

        With doc
            .BeginPage()                                 'create a page in the pdf

            'Aggiungi numero pagina
            PDF.AggiungiNumeroPagina(doc)

            'aggiungiamo l'intestazione
            PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)

            Dim y As Single = 25.6
            Dim entro = False

            If tutte = True Then
                Dim n As Integer = 0
                ' Every category in Gara.Categorie is rendered, including empty, Ludico and
                ' unmodified ones.
                For Each categoria In Gara.Categorie.Values
                    n += 1
                    CreaPDFClassificaCategoriaTrail(doc, categoria, y, entro, data, stampaPodio)

                    If unaCategoriaPerPagina = True And y <> 25.6 And n <> Gara.Categorie.Count Then
                        .EndPage()                               'close the page
                        .BeginPage()                             'create a page in the pdf

                        'Aggiungi numero pagina
                        PDF.AggiungiNumeroPagina(doc)

                        'aggiungiamo l'intestazione
                        PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)
                        y = 25.6
                    End If

                    ' Modificata is cleared for every category, because none is skipped.
                    categoria.Modificata = False
                Next
            Else
                If categoria IsNot Nothing Then CreaPDFClassificaCategoriaTrail(doc, categoria, y, entro, data, stampaPodio)
            End If
            .EndPage()                                   'close the page and write the lines to the buffer

            ' Fondo pagina
            PDF.AggiungiFondoPagina(doc)

            .ClosePDFFile()                              'close the PDF file
        End With

        Return True
    End Function

    ''' <summary>
    ''' Renders exactly the categories the caller passes, in list order. No filtering is applied and
    ''' no Modificata flag is changed.
    ''' </summary>
    Public Function ExpPDFClassificaTrail(ByRef StrPercorsoFilePdf As String, categorie As List(Of ICategoria), Optional ByRef unaCategoriaPerPagina As Boolean = False, Optional ByVal stampaPodio As Boolean = False) As Boolean

        'Se è attiva la versione Unicode, esportiamo tramite StdPdf
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return StdPdf.Instance.ExpPDFClassificaTrail(StrPercorsoFilePdf, categorie, unaCategoriaPerPagina, stampaPodio)

        Dim data As DateTime = DateTime.Now

        Dim doc As New clsPDFCreator
        If PDF.InizializzaPDF(doc, StrPercorsoFilePdf, LMP.T("Classifica"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) = False Then Return False

        PDF.SetFontsImmagini(doc)
        If MyEngine.Instance.Opzioni.StampaBandiera Then
            doc.EncodeASCII85 = True
            PDF.SetImmaginiNazioni(doc, Gara.Atleti.Values.ToArray)
        End If

        With doc
            .BeginPage()                                 'create a page in the pdf

            'Aggiungi numero pagina
            PDF.AggiungiNumeroPagina(doc)

            'aggiungiamo l'intestazione
            PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)

            Dim y As Single = 25.6
            Dim entro As Boolean = False

            Dim n As Integer = 0
            ' n is the 1-based position in the given list, so the break test below compares
            ' against categorie.Count rather than the race's category count.
            For Each categoria In categorie
                n += 1
                CreaPDFClassificaCategoriaTrail(doc, categoria, y, entro, data, stampaPodio)

                ' The page break is skipped after the last listed category and when the renderer
                ' left y at 25.6.
                If unaCategoriaPerPagina = True And y <> 25.6 And n <> categorie.Count Then
                    .EndPage()                               'close the page
                    .BeginPage()                             'create a page in the pdf

                    'Aggiungi numero pagina
                    PDF.AggiungiNumeroPagina(doc)

                    'aggiungiamo l'intestazione
                    PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)
                    y = 25.6
                End If
            Next

            .EndPage()                                   'close the page and write the lines to the buffer

            ' Fondo pagina
            PDF.AggiungiFondoPagina(doc)

            .ClosePDFFile()                              'close the PDF file
        End With

        Return True
    End Function

    ''' <summary>
    ''' Pursuit ranking export. It follows the same flow as the trail variant, but it first hands
    ''' off to StdPdf when the Unicode option is on.
    ''' </summary>
    Public Function ExpPDFClassificaPursuit(ByRef StrPercorsoFilePdf As String, Optional ByRef tutte As Boolean = True, Optional categoria As DatiCategoria = Nothing, Optional ByRef unaCategoriaPerPagina As Boolean = False, Optional ByVal stampaPodio As Boolean = False) As Boolean

        'Se è attiva la versione Unicode, esportiamo tramite StdPdf
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return StdPdf.Instance.ExpPDFClassificaPursuit(StrPercorsoFilePdf, tutte, categoria, unaCategoriaPerPagina, stampaPodio)

        Dim data As DateTime = DateTime.Now

        Dim doc As New clsPDFCreator

        If PDF.InizializzaPDF(doc, StrPercorsoFilePdf, LMP.T("Classifica"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) = False Then Return False

        PDF.SetFontsImmagini(doc)
        If MyEngine.Instance.Opzioni.StampaBandiera Then
            doc.EncodeASCII85 = True
            PDF.SetImmaginiNazioni(doc, Gara.Atleti.Values.ToArray)
        End If

        With doc
            .BeginPage()                                 'create a page in the pdf

            'Aggiungi numero pagina
            PDF.AggiungiNumeroPagina(doc)

            'aggiungiamo l'intestazione
            PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)

            Dim y As Single = 25.6
            Dim entro = False

            If tutte = True Then
                Dim n As Integer = 0
                ' All categories are rendered without filters, in dictionary order.
                For Each categoria In Gara.Categorie.Values
                    n += 1
                    CreaPDFClassificaCategoriaPursuit(doc, categoria, y, entro, data, stampaPodio)
                    ' No break follows the last category or a category that drew nothing.
                    If unaCategoriaPerPagina = True And y <> 25.6 And n <> Gara.Categorie.Count Then
                        .EndPage()                               'close the page
                        .BeginPage()                             'create a page in the pdf

                        'Aggiungi numero pagina
                        PDF.AggiungiNumeroPagina(doc)

                        'aggiungiamo l'intestazione
                        PDF.AggiungiIntestazione(doc, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, data)
                        y = 25.6
                    End If
                    ' Every category is cleared, because the loop has no skip path.
                    categoria.Modificata = False
                Next
            Else
                ' The single-category path renders only a non-null categoria and leaves its
                ' Modificata flag unchanged.
                If categoria IsNot Nothing Then
                    CreaPDFClassificaCategoriaPursuit(doc, categoria, y, entro, data, stampaPodio)
                End If
            End If
            .EndPage()                                   'close the page and write the lines to the buffer

            ' Fondo pagina
            PDF.AggiungiFondoPagina(doc)

            .ClosePDFFile()                              'close the PDF file
        End With


        ' The result is False only when initialisation fails. This export does not touch the
        ' cursor.
        Return True
    End Function

End Class
