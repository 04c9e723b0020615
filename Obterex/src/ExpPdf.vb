' Writes start-grid and entry-list PDFs for the current race through clsPDFCreator, or passes the
' whole job to Prints.STD.StdPdf when the Unicode printing option is set. Each public export opens
' the file with InizializzaPDF and loads fonts. It then repeats one page cycle: BeginPage, page
' number, heading, rows drawn downward from y = 25.6, and EndPage once y falls under a threshold.
' The minute-grouped grid has two layouts, one streaming a sorted list and one grouping runners by
' start time first, and both draw each runner through StampaAtletaGrigliaMinuti. Race data is read
' again from MyEngine.Instance on every access.
Imports Obterex.Engine.Utils


Partial Public Class ExpPDF


    Private Const STAT_COL_WIDTH As Single = 6.8
    Private Const STAT_POS_NAME As Double = 0.5 'cm
    Private Const STAT_POS_ATLETA As Double = 5.2 'cm
    Private Const STAT_POS_VACANT As Double = 6.2 'cm


    ''' <summary>
    ''' Shared instance that callers can use, so this partial class needs no state of its own beyond
    ''' what MyEngine.Instance holds.
    ''' </summary>
    Public Shared Instance As New ExpPDF

    ''' <summary>
    ''' Read through MyEngine.Instance on each access, so every export uses whichever race is
    ''' current at the moment it runs.
    ''' </summary>
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Private ReadOnly Property GaraMain As Engine.Dati.DatiMultiGara
        Get
            Return MyEngine.Instance.Progetto.GaraMain
        End Get
    End Property
    ''' <summary>
    ''' When this option is set, the full grid exports draw ruled lines through CreaGrigliaGriglie
    ''' and leave out the three check boxes per row.
    ''' </summary>
    Public ReadOnly Property BlnCreaGrigliaPDF As Boolean
        Get
            Return MyEngine.Instance.Opzioni.CreaGrigliaPDF
        End Get
    End Property

#Region "Esportazione Griglia"

    ''' <summary>
    ''' Per esportare i dati reativi alla griglia finale completa
    ''' </summary>
    ''' <param name="StrPercorso">Percorso + Titolo del file</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function EsportaGrigliaPDF(ByRef StrPercorso As String, Optional ByRef aggiungiCheck As Boolean = False) As Boolean


        ' With StampaUnicode set, the Prints.STD.StdPdf version does all the work. Otherwise the
        ' file is built here with clsPDFCreator.
        If Not MyEngine.Instance.Opzioni.StampaUnicode Then

            ' D is taken once, so every page heading shows the same print time.
            Dim D As Date = Now()

            Dim objPdf As New clsPDFCreator

            ' dobbiamo gestire la stampa del percorso?
            Dim multiPercorso As Boolean = (Gara.MultiPercorso)

            Dim y As Single ' variabile per la riga

            Cursor.Current = Cursors.WaitCursor

            ' False is returned only when the PDF cannot be initialised. Every other path returns
            ' True.
            If Not InizializzaPDF(objPdf, StrPercorso, LMP.T("Griglia")) Then
                Return False
            End If
            SetFontsImmagini(objPdf)
            objPdf.BeginPage()


            'Nei PDF il numero della pagina e' il piedino della pagina
            AggiungiNumeroPagina(objPdf)
            'Stringa titolo = GRIGLIA DI PARTENZA COMPLETA
            'Stringa descrizione = Titolo della gara
            'Stringa data = Data e ora di stampa (D)   
            AggiungiIntestazione(objPdf, LMP.T("GRIGLIA DI PARTENZA COMPLETA"), Gara.DescrizioneGara, Gara.DataGara, D)

            ' The column headings depend on the same two flags as the row layout below, so
            ' headings and rows stay aligned.
            IntestazioneGriglia(objPdf, aggiungiCheck, multiPercorso)

            ' Disegno della griglia di partenza

            y = 25.6
            ' Runners come in the order returned by OrdinaTempiGrigliaSenzaPartenzaLibera, with no
            ' extra sort, and each one takes a single 0.4-high row.
            For Each myAtl In Gara.OrdinaTempiGrigliaSenzaPartenzaLibera
                ' The check layout shifts the columns and makes the society column narrower (3.9
                ' instead of 4.8) when the course column is also present.
                If aggiungiCheck Then
                    'Modalita' di stampa nel caso di Trofeo NEW
                    objPdf.DrawText(1.6, y, Engine.Utils.Instance.TsToString(myAtl.TempoPartenza), "Fnt1", 10, , 0)
                    objPdf.DrawText(3.2, y, String.Format("{0}", myAtl.Pettorale), "Fnt1", 10, 0)
                    objPdf.DrawText(4.4, y, String.Format("{0}", myAtl.CalleRo), "Fnt1", 10, 0)

                    objPdf.DrawText(6.1, y, PDF.TroncaStringa(objPdf, Trim(myAtl.GetNome), 4.1), "Fnt1", 10, 0)
                    objPdf.DrawText(10.2, y, PDF.TroncaStringa(objPdf, Trim(myAtl.Societa), IIf(multiPercorso, 3.9, 4.8)), "Fnt1", 10, 0)

                    If multiPercorso Then
                        ' In multi-course mode, category and course use the font-aware
                        ' TroncaStringa overload at size 8, so they fit widths of 1.7 and 2.0.
                        objPdf.DrawText(14.3, y, PDF.TroncaStringa(objPdf, Gara.GetNomeCategoria(Trim(myAtl.Categoria)), "Fnt1", 8, 1.7), "Fnt1", 8, 0)
                        objPdf.DrawText(16.0, y, PDF.TroncaStringa(objPdf, Trim(myAtl.Percorso), "Fnt1", 8, 2.0), "Fnt1", 8, 0)

                    Else
                        objPdf.DrawText(15.3, y, PDF.TroncaStringa(objPdf, Gara.GetNomeCategoria(Trim(myAtl.Categoria)), 3), "Fnt1", 10, 0)
                    End If
                    ' Check boxes are drawn only when no ruled grid is drawn, since both would
                    ' fill the same right-hand area.
                    If Not BlnCreaGrigliaPDF Then
                        objPdf.DrawText(18.3, y, "[  ]", "Fnt1", 10, 0)
                        objPdf.DrawText(18.9, y, "[  ]", "Fnt1", 10, 0)
                        objPdf.DrawText(19.5, y, "[  ]", "Fnt1", 10, 0)
                    End If
                Else
                    ' The plain layout prints raw category codes, not GetNomeCategoria names, and
                    ' adds the course column only in multi-course mode.
                    objPdf.DrawText(1.6, y, Engine.Utils.Instance.TsToString(myAtl.TempoPartenza), "Fnt1", 10, , 0)
                    objPdf.DrawText(3.4, y, Trim(myAtl.Pettorale), "Fnt1", 10, , 0)
                    objPdf.DrawText(4.9, y, Trim(myAtl.CalleRo), "Fnt1", 10, , 0)
                    objPdf.DrawText(6.9, y, PDF.TroncaStringa(objPdf, Trim(myAtl.GetNome), 4.5), "Fnt1", 10, 0)
                    objPdf.DrawText(11.2, y, PDF.TroncaStringa(objPdf, Trim(myAtl.Societa), 4.5), "Fnt1", 10, 0)
                    objPdf.DrawText(15.9, y, PDF.TroncaStringa(objPdf, myAtl.Categoria, "Fnt1", 8, 2), "Fnt1", 8, 0)

                    If multiPercorso Then objPdf.DrawText(17.9, y, PDF.TroncaStringa(objPdf, myAtl.Percorso, "Fnt1", 8, 3), "Fnt1", 8, 0)
                End If
                y -= 0.4
                ' Rows start at 25.6 and drop by 0.4, so a page holds roughly 59 rows before y
                ' falls under 2.
                If y < 2 Then
                    If BlnCreaGrigliaPDF Then
                        ' The grid lines for the finished page are drawn before EndPage, using the
                        ' current y as the lower limit.
                        CreaGrigliaGriglie(objPdf, y, aggiungiCheck, multiPercorso)
                    End If

                    objPdf.EndPage()
                    objPdf.BeginPage()

                    AggiungiNumeroPagina(objPdf)

                    AggiungiIntestazione(objPdf, LMP.T("GRIGLIA DI PARTENZA COMPLETA"), Gara.DescrizioneGara, Gara.DataGara, D)

                    IntestazioneGriglia(objPdf, aggiungiCheck, multiPercorso)
                    y = 25.6
                End If
            Next
            ' The last page is still open after the loop, so its grid is drawn here before the
            ' final EndPage.
            If BlnCreaGrigliaPDF Then
                CreaGrigliaGriglie(objPdf, y, aggiungiCheck, multiPercorso)
            End If


            objPdf.EndPage()
            ' AggiungiFondoPagina is called after the last EndPage and before the file is closed.
            AggiungiFondoPagina(objPdf)

            objPdf.ClosePDFFile()

            objPdf = Nothing

            Cursor.Current = Cursors.Default

            Return True
        Else
            ' The result of the Unicode export is not checked, so this branch always reports True.
            Prints.STD.StdPdf.Instance.EsportaGrigliaPDF(StrPercorso, aggiungiCheck)
            Return True
        End If
    End Function

    ''' <summary>
    ''' Minute-grouped grid. minutiMancanti adds rows for minutes with no starter,
    ''' stampaSoloPrimiFrazionsti keeps only first legs of relays, and a partenza above 0 keeps only
    ''' categories of that start wave.
    ''' </summary>
    Public Function EsportaGrigliaPDF2(ByRef StrPercorso As String, minutiMancanti As Boolean,
       Optional stampaSoloPrimiFrazionsti As Boolean = False, Optional partenza As Integer = 0) As Boolean

        If (Not MyEngine.Instance.Opzioni.StampaUnicode) Then

            Dim D As Date = Now()

            'inializzo il PDF
            Dim objPdf As New clsPDFCreator()

            If Not InizializzaPDF(objPdf, StrPercorso, "Griglia") Then
                Return False
            End If
            SetFontsImmagini(objPdf)
            objPdf.BeginPage()
            Dim titolo = LMP.T("GRIGLIA DI PARTENZA COMPLETA")

            ' The title grows with the filters. For example, with first legs only and partenza 2,
            ' it becomes the first-legs title followed by " - PARTENZA 2".
            If stampaSoloPrimiFrazionsti Then
                titolo = LMP.T("GRIGLIA DI PARTENZA - PRIMI FRAZIONISTI")
            End If
            If partenza > 0 Then
                titolo = LMP.T("{0} - PARTENZA {1}", titolo, partenza)
            End If
            D = Now

            'Nei PDF il numero della pagina e' il piedino della pagina
            AggiungiNumeroPagina(objPdf)
            'Stringa titolo = GRIGLIA DI PARTENZA COMPLETA
            'Stringa descrizione = Titolo della gara
            'Stringa data = Data e ora di stampa (D)   
            AggiungiIntestazione(objPdf, titolo, Gara.DescrizioneGara, Gara.DataGara, D)

            ' The option picks between keeping each minute's block on one page and streaming rows
            ' with page breaks anywhere.
            If MyEngine.Instance.Opzioni.StampaGrigliaMinutiStessaPagina Then
                EsportaGrigliaPDFMinutiStessaPagina(objPdf, titolo, D, minutiMancanti,
                                                    stampaSoloPrimiFrazionsti, partenza)
            Else
                ' Both layouts draw onto the page already begun above and leave the last page
                ' open, and it is closed on the next line.
                EsportaGrigliaPDFMinuti(objPdf, titolo, D, minutiMancanti, stampaSoloPrimiFrazionsti, partenza)

            End If

            objPdf.EndPage()
            AggiungiFondoPagina(objPdf)
            objPdf.ClosePDFFile()
            objPdf = Nothing
            Return True

        Else
            Return Prints.STD.StdPdf.Instance.EsportaGrigliaPDF2(StrPercorso, minutiMancanti,
                                                                 stampaSoloPrimiFrazionsti, partenza)
        End If

    End Function

    ''' <summary>
    ''' Streams runners in the sorted order and prints a minute header each time the start time
    ''' differs from the previous row's. The header is also repeated at the top of a new page.
    ''' </summary>
    Private Sub EsportaGrigliaPDFMinuti(clPDF As clsPDFCreator, intestazione As String, dataStampa As Date, minutiMancanti As Boolean,
        Optional stampaSoloPrimiFrazionsti As Boolean = False, Optional partenza As Integer = 0)

        Dim multiPercorso As Boolean = (Gara.MultiPercorso)
        Dim y As Single ' variabile per la riga
        y = 25.6
        ' The start value is chosen so that, on the first header, StampaMinutiMancanti moves it to
        ' one day plus 59 s. Any earlier start then makes its loop print nothing before the first
        ' block.
        Dim minutoPrecedente As New TimeSpan(23, 59, 59) 'il minuto precende
        Dim primoInMinuto As Boolean = False
        'gestione delle partenze
        Dim categoriePartenza As New List(Of String)
        ' The wave filter compares each runner's category code with the names of categories whose
        ' Partenza equals partenza. It is only used when partenza is above 0.
        For Each cp In Gara.Categorie.Values
            If cp.Partenza = partenza Then
                categoriePartenza.Add(cp.Nome)
            End If
        Next
        'get della lista e la ordino 
        Dim tempi = Gara.OrdinaTempiGrigliaSenzaPartenzaLibera
        ' The comparer takes its criterion from OrdineStampaGriglia. Headers follow changes
        ' between neighbouring rows, so grouping depends on that order keeping equal start times
        ' together.
        tempi.Sort(New Engine.Compare.OrdinaTempiGrigliaType(MyEngine.Instance.Opzioni.OrdineStampaGriglia))

        For Each myAtl In tempi
            If partenza > 0 AndAlso Not categoriePartenza.Contains(myAtl.Categoria) Then
                'questa categoria non deve essere stampata
                Continue For
            End If

            ' Only relay races are filtered by leg. In other race types every runner passes, even
            ' with stampaSoloPrimiFrazionsti set.
            If stampaSoloPrimiFrazionsti AndAlso Gara.TipoGara = Engine.Enums.TypeGara.Staffetta AndAlso myAtl.Frazione >= 2 Then
                Continue For
            End If

            ' primoInMinuto is True right after a page break, so a running minute gets its header
            ' again at the top of the new page.
            If minutoPrecedente <> myAtl.TempoPartenza Or primoInMinuto Then
                If minutiMancanti Then 'gestisco i minuti senza nessun almeta
                    ' Missing minutes are printed between the previous header's time and this one,
                    ' before this minute's header.
                    StampaMinutiMancanti(clPDF, intestazione, minutoPrecedente, myAtl.TempoPartenza, y, dataStampa)
                End If
                IntestazioneGriglia2(clPDF, myAtl.TempoPartenza, y, multiPercorso, Gara)
                y -= 0.4
                minutoPrecedente = myAtl.TempoPartenza
                primoInMinuto = False

            End If
            ' StampaAtletaGrigliaMinuti moves y down by 0.4 itself, so this loop does not change y
            ' for runner rows.
            StampaAtletaGrigliaMinuti(clPDF, y, myAtl, multiPercorso)
            If y < 3 Then
                'pagina piena andiamo a capo
                clPDF.EndPage()
                clPDF.BeginPage()
                primoInMinuto = True
                AggiungiNumeroPagina(clPDF)

                AggiungiIntestazione(clPDF, intestazione, Gara.DescrizioneGara, Gara.DataGara, dataStampa)
                y = 25.6
            End If
        Next
    End Sub

    ''' <summary>
    ''' Groups the selected runners by exact start time and prints the times in ascending order.
    ''' Inside each time, runners are sorted by bib, and a block is moved whole to a new page when
    ''' it fits there.
    ''' </summary>
    Private Sub EsportaGrigliaPDFMinutiStessaPagina(clPDF As clsPDFCreator, intestazione As String, dataStampa As Date, minutiMancanti As Boolean,
       Optional stampaSoloPrimiFrazionsti As Boolean = False, Optional partenza As Integer = 0)


        Dim multiPercorso As Boolean = (Gara.MultiPercorso)

        ' listaAtleti is reused as the output of TryGetValue and then points to the list of the
        ' current start time.
        Dim TempiPartenze As New Dictionary(Of TimeSpan, List(Of Engine.Dati.DatiAtleta))
        Dim listaAtleti As New List(Of Engine.Dati.DatiAtleta)
        Dim maxTempo As New TimeSpan(0, 0, 0)
        ' If no runner passes the filters, minTempo stays at MaxValue and maxTempo at zero. No
        ' empty minutes are added, and nothing but the first page's heading is printed.
        Dim minTempo As TimeSpan = TimeSpan.MaxValue
        'gestione delle partenze
        Dim categoriePartenza As New List(Of String)
        For Each cp In Gara.Categorie.Values
            If cp.Partenza = partenza Then
                categoriePartenza.Add(cp.Nome)
            End If
        Next

        For Each atleta In Gara.OrdinaTempiGrigliaSenzaPartenzaLibera
            ' Runners of other waves, and later legs when only first legs print, are left out
            ' here, so their minutes get no block.
            If partenza > 0 AndAlso Not categoriePartenza.Contains(atleta.Categoria) Then
                'questa categoria non deve essere stampata
                Continue For
            End If

            If stampaSoloPrimiFrazionsti AndAlso Gara.TipoGara = Engine.Enums.TypeGara.Staffetta AndAlso atleta.Frazione >= 2 Then
                Continue For
            End If

            If Not TempiPartenze.TryGetValue(atleta.TempoPartenza, listaAtleti) Then
                listaAtleti = New List(Of Engine.Dati.DatiAtleta)
                TempiPartenze(atleta.TempoPartenza) = listaAtleti
            End If
            listaAtleti.Add(atleta)
            If atleta.TempoPartenza > maxTempo Then
                maxTempo = atleta.TempoPartenza
            End If
            If atleta.TempoPartenza < minTempo Then
                minTempo = atleta.TempoPartenza
            End If
        Next

        If minutiMancanti Then
            'creo i minuti senza atleti
            Dim i As TimeSpan = minTempo
            ' Empty minutes are added from the first start in one-minute steps up to the latest
            ' start, not including it. With starts at 0:02:00 and 0:05:00 this adds 0:03 and 0:04.
            While (i < maxTempo)
                If Not TempiPartenze.ContainsKey(i) Then
                    TempiPartenze(i) = New List(Of Engine.Dati.DatiAtleta)
                End If
                ' Steps are taken from the exact first start time. With a first start at 0:02:30,
                ' the added keys are 0:03:30, 0:04:30 and so on, and they match a runner's key
                ' only when it falls on those seconds.
                i = i.Add(New TimeSpan(0, 1, 0))
            End While
        End If

        Dim y As Single = 25.6
        Dim primoInMinuto As Boolean = False
        'get della lista e la ordino 
        Dim tempi As New List(Of TimeSpan)
        tempi.AddRange(TempiPartenze.Keys)
        ' The keys are sorted as TimeSpan values, so the blocks appear in time order whatever
        ' order they were added to the dictionary.
        tempi.Sort()
        For Each tempoPart In tempi
            Dim listaAtletiMinuto = TempiPartenze(tempoPart)
            ' Each list is sorted in place by OrdinaPettorale. An empty-minute list stays empty
            ' and prints only its header.
            listaAtletiMinuto.Sort(New Engine.Compare.OrdinaPettorale)
            ' A minute's block moves whole to a new page when its header (1 cm) plus 0.4 cm
            ' per runner would go below 3. With 55 runners, 25.6 - 1 - 22 = 2.6 would not fit
            ' even on an empty page, so such blocks are left to split across pages.
            If y - 1 - (listaAtletiMinuto.Count * 0.4) < 3 And listaAtletiMinuto.Count < 55 Then
                ' A 0.05-wide black rule at y + 0.2, from 1.4 to 19.6, closes the bottom of the
                ' page before the block moves to a new page.
                clPDF.SetLineWidth(0.05)
                clPDF.SetColorStroke(RGB(0, 0, 0))
                clPDF.MoveTo(1.4, y + 0.2)
                clPDF.LineTo(19.6, y + 0.2, clsPDFCreator.pdfPathOptions.Stroked)
                clPDF.EndPage()
                clPDF.BeginPage()
                AggiungiNumeroPagina(clPDF)

                AggiungiIntestazione(clPDF, intestazione, Gara.DescrizioneGara, Gara.DataGara, dataStampa)
                y = 25.6
            End If
            IntestazioneGriglia2(clPDF, tempoPart, y, multiPercorso, Gara)
            y -= 0.4
            For Each atleta In listaAtletiMinuto
                ' primoInMinuto is set when the runner loop breaks the page, so the minute header
                ' is printed again on the new page before the next runner.
                If primoInMinuto Then
                    IntestazioneGriglia2(clPDF, atleta.TempoPartenza, y, multiPercorso, Gara)
                    y -= 0.4
                    primoInMinuto = False
                End If
                Me.StampaAtletaGrigliaMinuti(clPDF, y, atleta, multiPercorso)
                ' Here a break can fall inside a block, which only happens for blocks that did not
                ' fit even after the move above.
                If y < 3 Then
                    clPDF.EndPage()
                    clPDF.BeginPage()
                    primoInMinuto = True
                    AggiungiNumeroPagina(clPDF)

                    AggiungiIntestazione(clPDF, intestazione, Gara.DescrizioneGara, Gara.DataGara, dataStampa)
                    y = 25.6
                End If

            Next

        Next

    End Sub

    ''' <summary>
    ''' Draws one grid row at sngY and then lowers sngY by 0.4 through ByRef, so callers advance a
    ''' row just by calling it.
    ''' </summary>
    Private Sub StampaAtletaGrigliaMinuti(clPDF As clsPDFCreator, ByRef sngY As Single, atleta As Engine.Dati.DatiAtleta, stampaPercorso As Boolean)

        With clPDF

            .DrawText(1.6, sngY, Trim(atleta.Pettorale), "Fnt1", 10, , 0)
            .DrawText(3.0, sngY, Trim(atleta.CalleRo), "Fnt1", 10, , 0)

            .DrawText(4.8, (sngY), PDF.TroncaStringa(clPDF, Trim(atleta.GetNome()), 5), "Fnt1", 10, 0)

            ' multi is -1 when a course or the second lane (CalleRo2) will be printed, and 0
            ' otherwise. It only picks the society width: 3.9 when the extra column is present,
            ' 4.9 when it is not.
            Dim multi% = IIf(stampaPercorso OrElse MyEngine.Instance.Opzioni.StampaGrigliaCard2, -1, 0)

            .DrawText(9.8, sngY, PDF.TroncaStringa(clPDF, Trim(atleta.Societa), IIf(multi <> 0, 3.9, 4.9)), "Fnt1", 10, 0)

            ' StampaGrigliaCard2 takes priority over stampaPercorso, so with both set the third
            ' column shows CalleRo2, not the course.
            If MyEngine.Instance.Opzioni.StampaGrigliaCard2 Then
                .DrawText(13.8, sngY, PDF.TroncaStringa(clPDF, Gara.GetNomeCategoria(Trim(atleta.Categoria)), "Fnt1", 8, 2), "Fnt1", 8)
                .DrawText(15.8, sngY, PDF.TroncaStringa(clPDF, atleta.CalleRo2, "Fnt1", 8, 2), "Fnt1", 8, 0)

            ElseIf stampaPercorso Then
                .DrawText(13.8, sngY, PDF.TroncaStringa(clPDF, Gara.GetNomeCategoria(Trim(atleta.Categoria)), "Fnt1", 8, 2), "Fnt1", 8)
                .DrawText(15.8, sngY, PDF.TroncaStringa(clPDF, Trim(atleta.Percorso), "Fnt1", 8, 2), "Fnt1", 8, 0)
            Else
                .DrawText(14.8, sngY, PDF.TroncaStringa(clPDF, Gara.GetNomeCategoria(Trim(atleta.Categoria)), 3), "Fnt1", 10, 0)
            End If
            ' The three check boxes move 0.5 to the right only when stampaPercorso is set. With
            ' StampaGrigliaCard2 alone they stay at 17.8, 18.4 and 19.
            Dim l As Single = IIf(stampaPercorso, 0.5, 0)
            .DrawText(17.8 + l, sngY, "[  ]", "Fnt1", 10, 0)
            .DrawText(18.4 + l, sngY, "[  ]", "Fnt1", 10, 0)
            .DrawText(19 + l, sngY, "[  ]", "Fnt1", 10, 0)

            sngY -= 0.4
        End With

    End Sub


    ''' <summary>
    ''' Prints one RigaMinuto row for each whole minute strictly between ultimoTempo and
    ''' tempoPartenza. For example, 0:02 and 0:05 give rows for 0:03 and 0:04, and neither end is
    ''' printed.
    ''' </summary>
    Private Sub StampaMinutiMancanti(clPDF As clsPDFCreator, intestazione As String, ultimoTempo As TimeSpan, tempoPartenza As TimeSpan, ByRef sngY As Single, dataStampa As Date)
        'parto dal minuto dopo
        ultimoTempo = ultimoTempo.Add(New TimeSpan(0, 1, 0))
        While (ultimoTempo < tempoPartenza)
            RigaMinuto(clPDF, ultimoTempo, sngY, Gara)
            ultimoTempo = ultimoTempo.Add(New TimeSpan(0, 1, 0))
            'nuova pagina
            If sngY < 3 Then
                clPDF.EndPage()
                clPDF.BeginPage()
                AggiungiNumeroPagina(clPDF)

                AggiungiIntestazione(clPDF, intestazione, Gara.DescrizioneGara, Gara.DataGara, dataStampa)
                sngY = 25.6
            End If
        End While
    End Sub

#End Region

#Region "Elenco delle Iscrizioni per Società"

    ''' <summary>
    ''' Prints entries grouped by society, either for every registered society (tutte) or for
    ''' datiSocieta alone. Each group is drawn by CreaPdfGrigliaSocieta, which receives y and the
    ''' print options.
    ''' </summary>
    Public Function ExpPDFGriglieSocieta(ByRef StrPercorsoFilePdf As String, Optional ByRef tutte As Boolean = True, Optional ByRef datiSocieta As Engine.Dati.DatiSocieta = Nothing,
                                          Optional ByRef unaCategoriaPerPagina As Boolean = False, Optional stampaPagato As Boolean = False,
                                          Optional stampaVacanti As Boolean = True, Optional stampaQuote As Boolean = True, Optional listaIscritti As Boolean = False) As Boolean
        ' In the Unicode branch the result of the Prints.STD.StdPdf export is returned as it is.
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Prints.STD.StdPdf.Instance.ExpPDFGriglieSocieta(StrPercorsoFilePdf, tutte, datiSocieta, unaCategoriaPerPagina, stampaPagato, stampaVacanti, stampaQuote, listaIscritti)
        Else
            Dim D As Date = Now()

            Dim objPdf As New clsPDFCreator
            'qui non serve dato che poi dobbiamo solo aggiungere le pagine 
            Dim primaPagina As Boolean = False
            Dim multiPercorso As Boolean = False
            ' multiPercorso is set for a main event or an entry list. Besides being passed on to
            ' CreaPdfGrigliaSocieta, it picks the "Elenco Iscritti" file and page titles over the
            ' grid ones.
            If (Gara.IsMain OrElse listaIscritti) Then
                multiPercorso = True
            End If
            Cursor.Current = Cursors.WaitCursor

            If Not InizializzaPDF(objPdf, StrPercorsoFilePdf, IIf(multiPercorso, LMP.T("Elenco Iscritti"), LMP.T("Griglia"))) Then
                Return False
            End If
            SetFontsImmagini(objPdf)

            ' The custom signature image is registered as "ImgFirma" before the first page is
            ' begun, so it is available from the first page on.
            If MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata Then
                objPdf.LoadImgFromBMPFile("ImgFirma", MyEngine.Instance.Progetto.ImmagineRicevutaFirma, clsPDFCreator.pdfColorSpace.pdfRGB)
            End If
            objPdf.BeginPage()

            'Nei PDF il numero della pagina e' il piedino della pagina
            AggiungiNumeroPagina(objPdf)
            'Stringa titolo = GRIGLIA DI PARTENZA COMPLETA
            'Stringa descrizione = Titolo della gara
            'Stringa data = Data e ora di stampa (D)   
            AggiungiIntestazione(objPdf, IIf(multiPercorso, LMP.T("ELENCO ISCRITTI"), LMP.T("GRIGLIA DI PARTENZA")), Gara.DescrizioneGara, Gara.DataGara, D)

            Dim y As Single = 25.6

            If tutte Then
                Dim soc = Gara.GetSocietaIscritte
                Dim c As Integer = 0
                For Each sk In soc
                    ' The second argument is the opposite of stampaVacanti. A society whose list
                    ' is empty is skipped only when NonStampareCatVuote is set.
                    Dim atl = Gara.GetAtletiSocieta(sk, Not stampaVacanti)
                    If atl.Count <= 0 AndAlso MyEngine.Instance.Opzioni.NonStampareCatVuote Then Continue For
                    ' c counts only the societies actually printed, and it is compared with
                    ' soc.Count to avoid a page break after the last one.
                    c += 1
                    CreaPdfGrigliaSocieta(objPdf, sk, y, primaPagina, D, stampaPagato, stampaVacanti, stampaQuote, multiPercorso)


                    ' When unaCategoriaPerPagina is set, a new page with its number and heading is
                    ' started after a society, and y is reset to 25.6.
                    If (unaCategoriaPerPagina And y <> 25.6 And c <> soc.Count) Then
                        objPdf.EndPage()
                        objPdf.BeginPage()
                        AggiungiNumeroPagina(objPdf)

                        AggiungiIntestazione(objPdf, IIf(multiPercorso, LMP.T("ELENCO ISCRITTI"), LMP.T("GRIGLIA DI PARTENZA")), Gara.DescrizioneGara, Gara.DataGara, D)
                        y = 25.6
                    End If
                    primaPagina = False
                Next
            Else
                ' With tutte False and no datiSocieta, the file still gets its first page with its
                ' heading and the call returns True.
                If datiSocieta IsNot Nothing Then CreaPdfGrigliaSocieta(objPdf, datiSocieta, y, primaPagina, D, stampaPagato, stampaVacanti, stampaQuote, multiPercorso)
            End If

            objPdf.EndPage()
            AggiungiFondoPagina(objPdf)

            objPdf.ClosePDFFile()

            objPdf = Nothing

            Return True
        End If
    End Function

#End Region

End Class
