' Draws three kinds of table blocks onto a shared clsPDFCreator canvas: a start grid grouped by
' club, a start grid grouped by category, and a category ranking. Each routine receives the
' vertical cursor sngY and the page-break flag blnCambioPagina by reference. It draws a block
' heading and a column header, then one row per athlete, moving down 0.4 per row. When sngY drops
' below the bottom margin of 2, it can draw the grid lines, closes the page, opens a new one with
' page number and heading, resets sngY to 25.6 and sets the flag so the next row repeats the block
' heading. Callers chain several blocks through these ByRef values, and each routine leaves sngY
' 0.8 below its block.
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Rules
Imports Obterex.Langs.LanguageManager
Imports Obterex.Engine.GestioneTesti
Imports Obterex.PrintDoc.Enums

Partial Public Class ExpPDF

#Region "Griglia"

#Region "Pdf Griglia per Società"

    ''' <summary>
    ''' Prints one club's athletes as a start grid or an enrolled list, with optional fee, paid and
    ''' rental columns. It sums the fees of printed rows into a club total, then prints the total
    ''' and optionally a signature receipt through StampaFirma. sngY and blnCambioPagina are updated
    ''' for the caller.
    ''' </summary>
    Private Sub CreaPdfGrigliaSocieta(ByVal clPDF As clsPDFCreator, ByVal soc As DatiSocieta, ByRef sngY As Single, ByRef blnCambioPagina As Boolean,
                                      ByVal dataStampa As Date, Optional ByVal stampaPagato As Boolean = False, Optional ByVal stampaVacanti As Boolean = True,
                                      Optional ByVal stampaQuote As Boolean = True, Optional ByVal listaIscritti As Boolean = False)

        Dim intI As Integer, dblIncTot As Double, chrData As String
        Dim sngYTemp As Single, sngY0 As Single
        ' True only in absolute start-print mode, and passed on to GetTempoPartenza for every
        ' non-free row.
        Dim tempoPartenza As Boolean = (MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto)
        Dim intestazione As String = Prints.STD.StdPdf.Instance.GetPartenzaIntestazione()
        With clPDF

            ' The club name (0.8) plus the column header (0.4) need 1.2 above the margin of 2, so
            ' a block is never started too low on a page. For example, sngY 3.0 gives 1.8, which
            ' is under 2, so a new page is opened first.
            If (sngY - 1.2) < 2 Then
                .EndPage()
                .BeginPage()
                PDF.AggiungiNumeroPagina(clPDF)
                PDF.AggiungiIntestazione(clPDF, IIf(listaIscritti, LMP.T("ELENCO ISCRITTI"), LMP.T("GRIGLIA DI PARTENZA")), Gara.DescrizioneGara, Gara.DataGara, dataStampa)
                sngY = 25.6
                sngY0 = 25.6
            End If

            'stampo il nome societa
            Dim nomeSocieta = Helpers.Instance.GetStringSocieta(soc)

            .DrawText(2, sngY, nomeSocieta, "Fnt6", 14, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)

            ' The right-aligned start heading is printed only for start grids and only when the
            ' text is not empty; enrolled lists skip it.
            If Not String.IsNullOrEmpty(intestazione) Then
                If Not listaIscritti Then
                    clPDF.DrawText(20, sngY, intestazione, "Fnt1", 8,
                                   clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                End If
            End If
            ' sngY0 records the top of the table so CreaGrigliaGriglieSocieta can later draw grid
            ' lines from sngY0 down to the current sngY.
            sngY = sngY - 0.8
            sngY0 = sngY

            ' The total is reset per club and accumulates only rows that are actually printed.
            dblIncTot = 0

            Dim atletiSoc = Gara.GetAtletiSocieta(soc)
            PDF.IntestazioneGrigliaSocieta(clPDF, sngY, stampaPagato, Gara.IsMain, stampaQuote)
            sngY = sngY - 0.4

            ' The sort works in place on the list from GetAtletiSocieta; any other option value
            ' keeps the order that list already has.
            Select Case MyEngine.Instance.Opzioni.OrdineStampaGrigliaSocieta

                Case TypeOrdineStampaGriglia.Tempo
                    Gara.OrdinaTempiGriglia(atletiSoc)
                Case TypeOrdineStampaGriglia.Pettorale
                    atletiSoc.Sort(New Engine.Compare.OrdinaPettorale())
                Case TypeOrdineStampaGriglia.Nome
                    atletiSoc.Sort(New Engine.Compare.OrdinaPerNome())

            End Select

            For Each at In atletiSoc

                ' Vacant entries are skipped when not wanted, so they neither take a row nor add
                ' their fee to the total.
                If (Not stampaVacanti) AndAlso (at.Vacante) Then
                    Continue For
                End If

                Dim intArr As Short = 0

                ' After a page break inside the club, the club name and column header are repeated
                ' on the new page before the next row, and sngY0 moves so the grid lines cover
                ' only this page's part of the table.
                If blnCambioPagina = True Then
                    .DrawText(2, sngY, Helpers.Instance.GetStringSocieta(soc), "Fnt1", 14, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    sngY = sngY - 0.8
                    sngY0 = sngY

                    PDF.IntestazioneGrigliaSocieta(clPDF, sngY, stampaPagato, Gara.IsMain, stampaQuote)

                    sngY = sngY - 0.4
                    blnCambioPagina = False
                End If

                .DrawText(1.6, sngY, at.GetPettorale(Gara), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                ' Str reserves a leading space for the sign of positive numbers, so the lane value
                ' is printed with a leading blank.
                .DrawText(3.1, sngY, Str(at.CalleRo), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                .DrawText(5.1, sngY, PDF.TroncaStringa(clPDF, at.GetNome(), 4.5), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)

                ' In the main race the column lists the races the athlete entered, in 7pt.
                ' Otherwise it shows the start time, or "Libera" for free-start categories, and
                ' enrolled lists leave it blank; a category that is not found falls back to the
                ' start time.
                If Gara.IsMain Then
                    .DrawText(9.6, sngY, Prints.STD.StdPdf.Instance.GetGareIscritto(at), "Fnt1", 7, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                Else
                    If Not listaIscritti Then
                        Dim categoria = Gara.GetCategoria(at.Categoria)
                        If categoria IsNot Nothing AndAlso categoria.PartenzaLibera Then
                            .DrawText(9.6, sngY, LMP.T("Libera"), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                        Else
                            .DrawText(9.6, sngY, Prints.STD.StdPdf.Instance.GetTempoPartenza(at, tempoPartenza, False), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                        End If
                    End If
                End If

                ' The category name gets a width of 2.8 when the fee column is printed and 3.6
                ' when it is not, using the space the fee would take.
                .DrawText(11.1, sngY, PDF.TroncaStringa(clPDF, Gara.GetNomeCategoria(Trim(at.Categoria)), IIf(stampaQuote, 2.8, 3.6)), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)

                If stampaQuote Then
                    ' The fee is right-aligned to end at 14.8. The "x" for paid is drawn just
                    ' after it, and only when the paid column is requested; it also marks athletes
                    ' whose fee is zero.
                    .DrawText(14.8, sngY, String.Format("{0:f2}", at.Quota), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    If stampaPagato And (at.Pagato Or at.Quota = 0) Then .DrawText(15.1, sngY, "x", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                End If

                'Selezionati Noleggi
                chrData = ""
                Dim selez As Short = 0
                sngYTemp = sngY
                ' There are four rental slots, 0 to 3. Slots not configured for the race are
                ' skipped, and the descriptions of the selected ones are joined with ", ". For
                ' example, slots 0 and 2 selected with descriptions A and C give "A, C".
                For intI = 0 To 3
                    If Gara.Noleggi(intI) Is Nothing Then Continue For

                    If at.Noleggi(intI) Then
                        chrData = String.Format("{0}{1}{2}", chrData, IIf(String.IsNullOrEmpty(chrData), "", ", "), Gara.Noleggi(intI).Descrizione)
                        selez += 1
                    End If
                Next
                ' The rental list moves right to 15.7 when the paid mark occupies 15.1.
                .DrawText(IIf(stampaPagato, 15.7, 15.1), sngYTemp, chrData, "Fnt1", 6, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)

                intArr = intArr + 1
                dblIncTot += at.Quota
                sngY = sngY - 0.4

                ' The grid lines are drawn before EndPage so they belong to the page being closed,
                ' using the sngY0 of that page.
                If sngY < 2 Then
                    blnCambioPagina = True

                    If BlnCreaGrigliaPDF Then
                        PDF.CreaGrigliaGriglieSocieta(clPDF, sngY, sngY0)
                    End If
                    .EndPage()
                    .BeginPage()
                    PDF.AggiungiNumeroPagina(clPDF)

                    ' Continuation pages take their heading from the Gara object.
                    PDF.AggiungiIntestazione(clPDF, IIf(listaIscritti, LMP.T("ELENCO ISCRITTI"), LMP.T("GRIGLIA DI PARTENZA")), Gara, dataStampa)
                    sngY = 25.6
                    sngY0 = 25.6
                End If
            Next
            'se cambio pagina allora stampo il totale nella pagina successiva
            Dim iStmp As Integer = IIf(MyEngine.Instance.Opzioni.StampaFirmaSocieta, 4, 2)
            ' The total needs room above the margin: 4 when the signature receipt follows, 2
            ' otherwise. For example, with the signature enabled and sngY at 3.2, the total moves
            ' to a new page under a repeated club name.
            If sngY < iStmp Then
                If BlnCreaGrigliaPDF Then
                    PDF.CreaGrigliaGriglieSocieta(clPDF, sngY, sngY0)
                End If
                sngY = sngY - 0.8
                .EndPage()
                .BeginPage()
                PDF.AggiungiNumeroPagina(clPDF)
                PDF.AggiungiIntestazione(clPDF, IIf(listaIscritti, LMP.T("ELENCO ISCRITTI"), LMP.T("GRIGLIA DI PARTENZA")), Gara, dataStampa)
                sngY = 25.6

                ' The "..." argument given to GetStringSocieta is used for the repeated club name
                ' on the continuation page.
                .DrawText(2, sngY, Helpers.Instance.GetStringSocieta(soc, "..."), "Fnt1", 14, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)

                sngY = sngY - 0.8
                sngY0 = sngY

                ' On this path the total row is drawn whether or not stampaQuote is set.
                .DrawText(11.1, sngY, LMP.T("TOTALE:"), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                .DrawText(14.8, sngY, String.Format("{0:f2}", dblIncTot), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                .DrawText(18, sngY, Prints.STD.StdPdf.Instance.GetIscritti(atletiSoc, False), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                sngY = sngY - 0.4

                ' Grid lines here cover only the short table holding the total on the new page.
                If BlnCreaGrigliaPDF Then PDF.CreaGrigliaGriglieSocieta(clPDF, sngY, sngY0)
                If MyEngine.Instance.Opzioni.StampaFirmaSocieta Then StampaFirma(clPDF, sngY, dblIncTot)
                sngY = sngY - 0.8
            Else
                ' If the last row caused a page break, the club name is repeated so the total is
                ' not left on a page without a heading.
                If blnCambioPagina Then
                    .DrawText(2, sngY, Helpers.Instance.GetStringSocieta(soc, "..."), "Fnt1", 14, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    sngY = sngY - 0.8
                    sngY0 = sngY
                    blnCambioPagina = False
                End If

                ' On this path the total, with the count from GetIscritti, is printed only when
                ' fees are shown.
                If stampaQuote Then
                    .DrawText(11.1, sngY, LMP.T("TOTALE:"), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    .DrawText(14.8, sngY, String.Format("{0:f2}", dblIncTot), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    .DrawText(18, sngY, Prints.STD.StdPdf.Instance.GetIscritti(atletiSoc, False), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    sngY = sngY - 0.4
                End If

                If BlnCreaGrigliaPDF Then PDF.CreaGrigliaGriglieSocieta(clPDF, sngY, sngY0)

                If MyEngine.Instance.Opzioni.StampaFirmaSocieta Then StampaFirma(clPDF, sngY, dblIncTot)

                ' The 0.8 gap separates this club from the next block drawn by the caller.
                sngY = sngY - 0.8
            End If
        End With
    End Sub

    ''' <summary>
    ''' Prints a receipt line with the total in the race currency and, when enabled, the amount
    ''' converted to the second currency. For example, a total of 25.00 at an exchange rate of 2
    ''' prints 50.00. Below it goes either a custom signature image or the organiser's name and a
    ''' signature line. sngY is left at the last line drawn.
    ''' </summary>
    Private Sub StampaFirma(clPDF As clsPDFCreator, ByRef sngY As Single, ByVal totale As Double)

        With clPDF
            sngY = sngY - 0.4
            .DrawText(1.5, sngY, LMP.T("Si dichiara di aver ricevuto la somma di:") & " ", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            .DrawText(8.5, sngY, String.Format("{0:F2} {1}", totale, Gara.Valuta), "Fnt6", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)

            If Gara.AbilitaValuta2 Then
                sngY = sngY - 0.4
                .DrawText(8.5, sngY, String.Format("{0:F2} {1}", totale * Gara.CambioValuta, Gara.Valuta2), "Fnt5", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                ' sngY is restored after the second-currency line, so the signature block starts
                ' level with the first amount line.
                sngY = sngY + 0.4
            End If

            ' The image branch lowers sngY by 1.8; the text branch lowers it by 1.1 in two steps.
            If MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata Then
                .DrawImg("ImgFirma", 14, sngY + 0.5, 6, 1.8)
                sngY = sngY - 1.8
            Else
                .DrawText(14, sngY, LMP.T("La Società / Comitato Organizzatore"), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                sngY = sngY - 0.4
                .DrawText(14, sngY, Gara.Societa, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                sngY = sngY - 0.7
                .DrawText(14, sngY, LMP.T("Il Responsabile") & " ....................................", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            End If

        End With

    End Sub

#End Region

#Region "Pdf Griglia per Categoria"

    ''' <summary>
    ''' Crea il pdf della griglia per categoria
    ''' </summary>
    ''' <param name="clPDF">Canvas Pdf</param>
    ''' <param name="categoria">Categoria da trattare</param>
    ''' <param name="sngY">Riferimento per l'altezza della pagina</param>
    ''' <param name="blnCambioPagina">Variabile per il cambio pagina</param>
    ''' <param name="stampaTempoGriglia">True|False</param>
    ''' <param name="titolo">Titolo del pdf</param>
    Private Sub CreaGrigliaPDFCategoria(ByRef clPDF As clsPDFCreator, ByVal categoria As DatiCategoria, ByRef sngY As Single, ByRef blnCambioPagina As Boolean, ByVal dataStampa As Date,
                                        Optional ByVal stampaVacanti As Boolean = True, Optional ByVal stampaTempoGriglia As Boolean = False,
                                        Optional ByVal listaiscritti As Boolean = False, Optional ByVal stampaGareMD As Boolean = False, Optional titolo As String = "")

        ' sngY0 is set again after the block heading, so the value set in the page-break branch is
        ' not used by the grid lines.
        Dim sngY0 As Single, strCategoria As String
        Dim tempoPartenza As Boolean = False
        ' The absolute start-time mode is ignored for enrolled lists.
        If Not listaiscritti AndAlso MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto Then
            tempoPartenza = True
        End If

        Dim stit As String = IIf(listaiscritti, LMP.T("LISTA ISCRITTI"), LMP.T("GRIGLIA DI PARTENZA"))
        ' A custom title replaces the default page heading and is translated too.
        If Not String.IsNullOrEmpty(titolo) Then stit = LMP.T(titolo)
        With clPDF

            ' The 1.2 check is the same as in the club grid: heading plus column header must fit
            ' above the margin of 2.
            If sngY - 1.2 < 2 Then
                .EndPage()
                .BeginPage()
                PDF.AggiungiNumeroPagina(clPDF)
                PDF.AggiungiIntestazione(clPDF, stit, Gara, dataStampa)
                sngY = 25.6
                sngY0 = 25.2
            End If

            ' The enrolled count honours stampaVacanti, so it matches the rows that follow. The
            ' heading is drawn before free-start categories switch to list mode below.
            PDF.AggiungiIntestazioneCategoria(clPDF, sngY, categoria.Nome, GetPartenzaIntestazione(categoria, listaiscritti), "", "", Not stampaGareMD, Prints.STD.StdPdf.Instance.GetIscritti(Gara.GetAtletiCategoria(categoria), stampaVacanti))
            ' A free-start category is treated as an enrolled list, so its rows show the
            ' "--:--:--" placeholder instead of a start time. tempoPartenza was already fixed
            ' above from the original flag.
            If categoria.PartenzaLibera Then listaiscritti = True
            strCategoria = categoria.Nome

            sngY = sngY - 0.8
            sngY0 = sngY

            PDF.IntestazioneGrigliaCategorie(clPDF, sngY, stampaGareMD)
            sngY = sngY - 0.4

            ' Rows follow the order returned by OrdinaTempiGriglia for this category.
            For Each at In Gara.OrdinaTempiGriglia(categoria)

                If (Not stampaVacanti) AndAlso (at.Vacante) Then
                    Continue For
                End If

                ' After a page break the category name is repeated with a "..." prefix, followed
                ' by the column header.
                If blnCambioPagina = True Then
                    .DrawText(2, sngY, LMP.T("...Categoria:") & " " & Trim(categoria.Nome), "Fnt1", 14, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    sngY = sngY - 0.8
                    sngY0 = sngY

                    PDF.IntestazioneGrigliaCategorie(clPDF, sngY, stampaGareMD)

                    sngY = sngY - 0.4
                    blnCambioPagina = False
                End If

                .DrawText(1.6, sngY, String.Format("{0}", at.Pettorale), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                ' The lane number is right-aligned to end at 3.8, just before the name starting at
                ' 4.1.
                .DrawText(3.8, sngY, String.Format("{0}", at.CalleRo), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                .DrawText(4.1, sngY, PDF.TroncaStringa(clPDF, at.GetNome(), 6.4), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                ' "(Ind)" marks individual entries only when the race uses GSS scoring.
                If at.GSSIndividuale AndAlso Gara.TipoPunteggio = PunteggiType.GSS Then
                    .DrawText(8.7, sngY, "(Ind)", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                End If
                PDF.StampaData(clPDF, at, 9.7, sngY, False, "Fnt1", 10)
                .DrawText(11.1, sngY, PDF.TroncaStringa(clPDF, Trim(at.Societa), 5.7), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                PDF.StampaNazione(clPDF, at, 17.3, sngY)

                ' With stampaGareMD the last column lists entered races in the main race only and
                ' stays blank otherwise. Without it, the column shows the placeholder for lists or
                ' the start time computed with stampaTempoGriglia.
                If stampaGareMD Then
                    If Gara.IsMain Then
                        .DrawText(18, sngY, Prints.STD.StdPdf.Instance.GetGareIscritto(at), "Fnt1", 7, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    End If
                Else
                    If listaiscritti Then
                        .DrawText(18, sngY, "--:--:--", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    Else
                        .DrawText(18, sngY, Prints.STD.StdPdf.Instance.GetTempoPartenza(at, tempoPartenza, stampaTempoGriglia), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    End If
                End If

                sngY = sngY - 0.4

                ' The page break works as in the club grid: grid lines for the closed page, a new
                ' page, and the flag that makes the next row repeat the heading.
                If sngY < 2 Then
                    blnCambioPagina = True
                    If BlnCreaGrigliaPDF Then
                        PDF.CreaGrigliaGriglieCategorie(clPDF, sngY, sngY0)
                    End If
                    .EndPage()
                    .BeginPage()
                    PDF.AggiungiNumeroPagina(clPDF)

                    PDF.AggiungiIntestazione(clPDF, stit, Gara, dataStampa)
                    sngY = 25.6
                    sngY0 = 25.6
                End If
            Next

            ' The flag is cleared when the block ends, so the next category's first row does not
            ' repeat a heading its own header already printed.
            blnCambioPagina = False

            If BlnCreaGrigliaPDF Then
                PDF.CreaGrigliaGriglieCategorie(clPDF, sngY, sngY0)
            End If

            sngY = sngY - 0.8
        End With
    End Sub

#End Region

#Region "Pdf Classifiche"

    ''' <summary>
    ''' Crea il pdf della classifica per categoria
    ''' </summary>
    ''' <param name="clPDF">Canvas PDF</param>
    ''' <param name="atleti">Lista di atleti appartenenti alla categoria</param>
    ''' <param name="categoria">Categoria</param>
    ''' <param name="statistiche">Statistiche della categoria</param>
    ''' <param name="sngY">Variabile per l'altezza della pagina</param>
    ''' <param name="blnCambioPagina">Variabile per il cambio pagina</param>
    ''' <param name="dataStampa">Data di stampa</param>
    ''' <param name="stampaPodio">stampaPodio</param>
    ''' <param name="mostraPunti">mostraPunti</param>
    ''' <param name="intestazione">Intestazione</param>
    Private Sub CreaPDFClassificaCategoria(ByRef clPDF As clsPDFCreator, ByVal atleti As List(Of DatiAtleta), categoria As Engine.Dati.ICategoria, ByVal statistiche As String,
                                           ByRef sngY As Single, ByRef blnCambioPagina As Boolean, ByRef dataStampa As Date,
                                           ByVal stampaPodio As Boolean, mostraPunti As Boolean, Optional ByVal intestazione As String = "")

        ' Prints one category's ranking rows, or only the podium when stampaPodio is set, with
        ' position, name, birth data, club, optional course, nation, time or status, and points.
        Dim sngY0 As Single
        ' With multiple courses and the course option on, the club column narrows and a course
        ' column is added.
        Dim stampaPerc As Boolean = Gara.MultiPercorso And MyEngine.Instance.Opzioni.StampaPercorso
        ' For cancelled and not-classified categories, or ludic ones, the caller's list is sorted
        ' by name and each athlete's Posizione is set to 0 on the objects themselves. Every row
        ' then prints "-" as its position. With stampaPodio no row passes the filter, so only the
        ' headings are printed.
        If (categoria.Annullata AndAlso categoria.AnnullataNC) Or categoria.Ludico Then
            atleti.Sort(New Engine.Compare.OrdinaPerNome())
            For Each a In atleti
                a.Posizione = 0
            Next
        End If
        With clPDF
            If (sngY - 1.2) < 2 Then
                .EndPage()
                .BeginPage()
                PDF.AggiungiNumeroPagina(clPDF)

                ' A non-empty intestazione overrides the default ranking title, which depends on
                ' stampaPodio.
                PDF.AggiungiIntestazione(clPDF, IIf(String.IsNullOrEmpty(intestazione), Prints.STD.StdPdf.Instance.GetTestoClassifica(stampaPodio), intestazione), Gara, dataStampa)
                sngY = 25.6
                sngY0 = 25.2
            End If

            ' The cancellation text and reason are passed only when the category is cancelled;
            ' otherwise they are empty.
            PDF.AggiungiIntestazioneCategoria(clPDF, sngY, categoria.Nome, statistiche,
                                              IIf(categoria.Annullata, categoria.TestoAnnullata, ""), IIf(categoria.Annullata, categoria.MotivoAnnullata, ""), True, "")
            sngY = sngY - 0.8
            sngY0 = sngY

            PDF.IntestazioneClassificaNew(clPDF, sngY, stampaPerc)

            sngY = sngY - 0.4

            For Each atl In atleti
                ' The podium keeps positions 1 to PosizioniPodio. For example, with 3 it prints
                ' positions 1, 2 and 3 and skips 0 and 4 or more.
                If stampaPodio AndAlso (atl.Posizione > MyEngine.Instance.Opzioni.PosizioniPodio OrElse atl.Posizione <= 0) Then
                    Continue For
                End If
                If blnCambioPagina = True Then
                    .DrawText(2, sngY, LMP.T("...Categoria:") & " " & Trim(categoria.Nome), "Fnt1", 14, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    sngY = sngY - 0.8
                    sngY0 = sngY

                    PDF.IntestazioneClassificaNew(clPDF, sngY, stampaPerc)

                    sngY = sngY - 0.4
                    blnCambioPagina = False
                End If

                ' Classified athletes with a position print it, followed by "*" when sub judice.
                ' Everyone else prints "-" or "-*".
                If atl.Situazione = TypeSituazione.CLA AndAlso atl.Posizione <> 0 Then
                    .DrawText(2, sngY, String.Format("{0}{1}", atl.Posizione, IIf(atl.SubJudice, "*", "")), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                Else
                    .DrawText(2, sngY, String.Format("-{0}", IIf(atl.SubJudice, "*", "")), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                End If
                .DrawText(2.6, sngY, PDF.TroncaStringa(clPDF, atl.GetNome(), 5), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                PDF.StampaData(clPDF, atl, 7.7, sngY, True, "Fnt1", 10)
                If stampaPerc Then
                    ' In multi-course layout the club and course use the font-aware TroncaStringa
                    ' overload at 8pt and 7pt, so truncation matches the smaller text.
                    .DrawText(9.1, sngY, PDF.TroncaStringa(clPDF, Trim(atl.Societa), "Fnt1", 8, 3.5), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    .DrawText(12.8, sngY, PDF.TroncaStringa(clPDF, Trim(atl.Percorso), "Fnt1", 7, 1.9), "Fnt1", 7, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                Else
                    .DrawText(9.1, sngY, PDF.TroncaStringa(clPDF, Trim(atl.Societa), 5.1), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                End If

                PDF.StampaNazione(clPDF, atl, 14.8, sngY)

                ' Classified athletes show their total time. Unranked ones (position 0) show their
                ' time if it is positive, otherwise the placeholder. Any other case shows the
                ' status description. For example, a non-CLA athlete with position 5 prints the
                ' status text.
                If atl.Situazione = TypeSituazione.CLA Then
                    .DrawText(15.6, sngY, Engine.Utils.Instance.TsToString(atl.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                ElseIf atl.Posizione = 0 Then
                    If atl.TempoTotale.TotalSeconds > 0 Then
                        .DrawText(15.6, sngY, Engine.Utils.Instance.TsToString(atl.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    Else
                        .DrawText(15.6, sngY, "--:--:--", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                    End If
                Else
                    .DrawText(15.6, sngY, Helpers.Instance.GetDescrizioneStato(atl.Situazione), "Fnt1", 9, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                End If
                ' Under GSS scoring, individual entries show "Indiv." instead of points. When
                ' points are hidden, a left-aligned "-" fills the column.
                If mostraPunti Then
                    If Gara.TipoPunteggio = PunteggiType.GSS And atl.GSSIndividuale Then
                        .DrawText(19.5, sngY, LMP.T("Indiv."), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    Else
                        .DrawText(19.5, sngY, Helpers.Instance.FormatPunteggio(atl.Punti), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    End If
                Else
                    .DrawText(19.5, sngY, "-", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                End If

                sngY = sngY - 0.4

                ' The page break works as in the grids: grid lines with the course layout, the
                ' flag, a new page with the same title, and the cursor reset.
                If sngY < 2 Then
                    If BlnCreaGrigliaPDF Then PDF.CreaGrigliaClassificaNew(clPDF, sngY, sngY0, stampaPerc)
                    blnCambioPagina = True
                    .EndPage()
                    .BeginPage()
                    PDF.AggiungiNumeroPagina(clPDF)

                    PDF.AggiungiIntestazione(clPDF, IIf(String.IsNullOrEmpty(intestazione), Prints.STD.StdPdf.Instance.GetTestoClassifica(stampaPodio), intestazione), Gara, dataStampa)
                    sngY = 25.6
                    sngY0 = 25.6
                End If
            Next

            blnCambioPagina = False

            ' Grid lines close the table on its last page, from sngY0 to the current row.
            If BlnCreaGrigliaPDF Then PDF.CreaGrigliaClassificaNew(clPDF, sngY, sngY0, stampaPerc)

            ' The 0.8 gap separates this category from the next block.
            sngY = sngY - 0.8
        End With
    End Sub

#End Region

#End Region

End Class
