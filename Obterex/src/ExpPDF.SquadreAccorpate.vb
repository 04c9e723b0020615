' Exports several PDF reports for the current race (score-team ranking, ISF ranking, start grid
' and ranking of merged categories, and sub-rankings). When the Unicode printing option is on,
' each public function hands the whole job to StdPdf and returns its result. Otherwise it builds a
' clsPDFCreator in a fixed order: InizializzaPDF to A4 portrait, SetFontsImmagini, optional flag
' images, BeginPage with page number and heading, one per-category renderer call per category,
' then EndPage, AggiungiFondoPagina and ClosePDFFile. The local ypos and nIntestazione go to every
' renderer call, and after each call the loops compare ypos with GetInizioY to decide on a page
' break.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Helpers
Imports Obterex.Engine.Timing.File
Imports SP = Obterex.Engine.Helpers.StrPair

Partial Public Class ExpPDF

    ''' <summary>
    ''' Returns False only when InizializzaPDF fails; every other path returns True, including when
    ''' nothing but the heading is written.
    ''' </summary>
    Public Function EsportaClassificaScoreTeam(ByRef StrPercorsoFilePdf As String, Optional ByRef tutte As Boolean = True, Optional ByVal categoria As DatiCategoria = Nothing, _
            Optional ByRef unaCategoriaPerPagina As Boolean = False) As Boolean

        ' With StampaUnicode set, the rest of this method is skipped and StdPdf's result is
        ' returned as is.
        If Obterex.MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Obterex.Prints.STD.StdPdf.Instance.EsportaClassificaScoreTeam(StrPercorsoFilePdf, tutte, categoria, unaCategoriaPerPagina)
        End If

        Dim startTime As Date = Date.Now
        Dim pdf As New clsPDFCreator

        ' The same translated title is reused for the heading of every page this method starts.
        Dim testoClassifica As String = LMP.T("SCORE TEAM")

        With pdf
            ' If initialisation fails, the method returns before any page is begun, so no further
            ' clsPDFCreator calls are made.
            If Not Obterex.PDF.InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Score Team"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                Return False
            End If
            Call Obterex.PDF.SetFontsImmagini(pdf)
            ' Flag images need ASCII85 encoding and must be registered, from all athletes of the
            ' race, before the first page is begun.
            If Obterex.MyEngine.Instance.Opzioni.StampaBandiera Then
                pdf.EncodeASCII85 = True
                Obterex.PDF.SetImmaginiNazioni(pdf, Gara.Atleti.Values.ToArray)
            End If
            .BeginPage()
            startTime = Now
            Call Obterex.PDF.AggiungiNumeroPagina(pdf)
            Obterex.PDF.AggiungiIntestazione(pdf, testoClassifica, Gara, startTime)

            Dim ypos As Single = Obterex.PDF.GetInizioY
            Dim nIntestazione As Boolean = False

            ' With tutte set, every category in Gara.Categorie is rendered and the categoria
            ' argument is ignored.
            If tutte Then
                Dim n As Integer = 0
                For Each _categoria As DatiCategoria In Gara.Categorie.Values
                    Call ClassificaScoreTeamCategoria(pdf, _categoria, ypos, nIntestazione, startTime, testoClassifica)

                    ' A new page starts only when one category per page is requested, ypos is no
                    ' longer at the top value, and this is not the last category. With 3
                    ' categories, n = 0 and n = 1 can break, while n = 2 never does, so no empty
                    ' trailing page is opened. The operator is And, so all three tests are
                    ' evaluated every time.
                    If unaCategoriaPerPagina And ypos <> Obterex.PDF.GetInizioY And n <> Gara.Categorie.Values.Count - 1 Then
                        .EndPage()
                        .BeginPage()
                        Obterex.PDF.AggiungiNumeroPagina(pdf)
                        Obterex.PDF.AggiungiIntestazione(pdf, testoClassifica, Gara, startTime)
                        ' Resets the cursor so the next category starts at the top of the new
                        ' page.
                        ypos = Obterex.PDF.GetInizioY
                    End If
                    n += 1
                Next
            Else
                ' When tutte is False and categoria is Nothing, the file still gets one page with
                ' just the page number and heading.
                If Not categoria Is Nothing Then
                    Call ClassificaScoreTeamCategoria(pdf, categoria, ypos, nIntestazione, startTime, testoClassifica)
                End If
            End If

            ' The last page is ended before the footer is added, and the file is closed only after
            ' the footer.
            .EndPage()
            Call Obterex.PDF.AggiungiFondoPagina(pdf)
            .ClosePDFFile()

        End With
        Return True
    End Function

    ''' <summary>
    ''' Uses the same page flow as EsportaClassificaScoreTeam; isf, tipo and completa are passed
    ''' unchanged to ClassificaIsfCategoria on every call.
    ''' </summary>
    Public Function EsportaClassificaISF(ByRef StrPercorsoFilePdf As String, ByVal isf As TeamISF, ByVal tipo As ClassificaISF,
                                         ByVal completa As Boolean,
                                         Optional ByRef tutte As Boolean = True, Optional ByVal categoria As DatiCategoria = Nothing, _
                                         Optional ByRef unaCategoriaPerPagina As Boolean = False) As Boolean

        If Obterex.MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Obterex.Prints.STD.StdPdf.Instance.EsportaClassificaISF(StrPercorsoFilePdf, isf, tipo, completa, tutte, categoria, unaCategoriaPerPagina)
        End If

        Dim startTime As Date = Date.Now
        Dim pdf As New clsPDFCreator

        ' The translated word is followed by the literal " ISF", which is not translated.
        Dim testoClassifica As String = LMP.T("CLASSIFICA") & " ISF"

        With pdf
            If Not Obterex.PDF.InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                Return False
            End If
            Call Obterex.PDF.SetFontsImmagini(pdf)
            If Obterex.MyEngine.Instance.Opzioni.StampaBandiera Then
                pdf.EncodeASCII85 = True
                Obterex.PDF.SetImmaginiNazioni(pdf, Gara.Atleti.Values.ToArray)
            End If
            .BeginPage()
            startTime = Now
            Call Obterex.PDF.AggiungiNumeroPagina(pdf)
            Obterex.PDF.AggiungiIntestazione(pdf, testoClassifica, Gara, startTime)

            Dim ypos As Single = Obterex.PDF.GetInizioY
            Dim nIntestazione As Boolean = False

            If tutte Then
                Dim n As Integer = 0
                For Each _categoria As DatiCategoria In Gara.Categorie.Values
                    Call ClassificaIsfCategoria(pdf, _categoria, ypos, nIntestazione, startTime, testoClassifica, isf, tipo, completa)

                    ' Same page-break rule as the score-team export: break after a category only
                    ' if it moved ypos and it is not the last one.
                    If unaCategoriaPerPagina And ypos <> Obterex.PDF.GetInizioY And n <> Gara.Categorie.Values.Count - 1 Then
                        .EndPage()
                        .BeginPage()
                        Obterex.PDF.AggiungiNumeroPagina(pdf)
                        Obterex.PDF.AggiungiIntestazione(pdf, testoClassifica, Gara, startTime)
                        ypos = Obterex.PDF.GetInizioY
                    End If
                    n += 1
                Next
            Else
                If Not categoria Is Nothing Then
                    Call ClassificaIsfCategoria(pdf, categoria, ypos, nIntestazione, startTime, testoClassifica, isf, tipo, completa)
                End If
            End If

            .EndPage()
            Call Obterex.PDF.AggiungiFondoPagina(pdf)
            .ClosePDFFile()

        End With
        Return True

    End Function

    ''' <summary>
    ''' Renders merged categories from Gara.Accorpate instead of Gara.Categorie; stampaVacanti is
    ''' passed through to every CreaGrigliaPDFCategoriaAccorpata call.
    ''' </summary>
    Public Function EsportaGrigliaCategorieAccorpate(ByRef StrPercorsoFilePdf As String, Optional ByRef tutte As Boolean = True, _
            Optional ByVal categoria As DatiCategoriaAccorpata = Nothing, Optional ByRef unaCategoriaPerPagina As Boolean = False, Optional ByVal stampaVacanti As Boolean = True) As Boolean

        If Obterex.MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Obterex.Prints.STD.StdPdf.Instance.EsportaGrigliaCategorieAccorpate(StrPercorsoFilePdf, tutte, categoria, unaCategoriaPerPagina, stampaVacanti)
        End If

        Dim startTime As Date = Date.Now
        Dim pdf As New clsPDFCreator
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        With pdf
            If Not Obterex.PDF.InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Griglia"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                Return False
            End If
            Call Obterex.PDF.SetFontsImmagini(pdf)
            If Obterex.MyEngine.Instance.Opzioni.StampaBandiera Then
                pdf.EncodeASCII85 = True
                Obterex.PDF.SetImmaginiNazioni(pdf, Gara.Atleti.Values.ToArray)
            End If
            .BeginPage()
            startTime = Now
            Call Obterex.PDF.AggiungiNumeroPagina(pdf)
            ' The heading text is the translated "GRIGLIA DI PARTENZA", repeated at every page
            ' break.
            Obterex.PDF.AggiungiIntestazione(pdf, LMP.T("GRIGLIA DI PARTENZA"), Gara, startTime)

            Dim ypos As Single = Obterex.PDF.GetInizioY
            Dim nIntestazione As Boolean = False

            If tutte Then
                Dim n As Integer = 0
                For Each _categoria As DatiCategoriaAccorpata In Gara.Accorpate
                    ' Merged categories with StampaGriglia off draw nothing and do not advance n.
                    If Not _categoria.StampaGriglia Then
                        Continue For
                    End If
                    CreaGrigliaPDFCategoriaAccorpata(pdf, _categoria, ypos, nIntestazione, startTime, stampaVacanti)

                    ' The last-category test compares n with the size of the whole Accorpate
                    ' collection.
                    If unaCategoriaPerPagina And ypos <> Obterex.PDF.GetInizioY And n <> Gara.Accorpate.Count - 1 Then
                        .EndPage()
                        .BeginPage()
                        Obterex.PDF.AggiungiNumeroPagina(pdf)
                        Obterex.PDF.AggiungiIntestazione(pdf, LMP.T("GRIGLIA DI PARTENZA"), Gara, startTime)
                        ypos = Obterex.PDF.GetInizioY
                    End If
                    n += 1
                Next
            Else
                If Not categoria Is Nothing Then
                    Call CreaGrigliaPDFCategoriaAccorpata(pdf, categoria, ypos, nIntestazione, startTime, stampaVacanti)
                End If
            End If

            .EndPage()
            Call Obterex.PDF.AggiungiFondoPagina(pdf)
            .ClosePDFFile()

        End With
        Cursor.Current = System.Windows.Forms.Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Signals success through the function name: it is set True up front and only a failed
    ''' InizializzaPDF turns it to False before exiting.
    ''' </summary>
    Public Function ExpPDFClassificaAccorpate(ByRef StrPercorsoFilePdf As String, _
                                              Optional ByRef tutte As Boolean = True, _
                                              Optional ByRef categoria As DatiCategoriaAccorpata = Nothing, _
                                              Optional ByRef unaCategoriaPerPagina As Boolean = False) As Boolean

        If Obterex.MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Obterex.Prints.STD.StdPdf.Instance.ExpPDFClassificaAccorpate(StrPercorsoFilePdf, tutte, categoria, unaCategoriaPerPagina)
        End If

        Dim startTime As Date = Date.Now
        Dim pdf As New clsPDFCreator
        Cursor.Current = Cursors.WaitCursor
        With pdf
            Dim testoClassifica As String
            ' Set before initialisation, so if execution reaches End Function the result stays
            ' True.
            ExpPDFClassificaAccorpate = True
            If Not Obterex.PDF.InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                ExpPDFClassificaAccorpate = False
                Exit Function
            End If
            Call Obterex.PDF.SetFontsImmagini(pdf)
            If Obterex.MyEngine.Instance.Opzioni.StampaBandiera Then
                pdf.EncodeASCII85 = True
                Obterex.PDF.SetImmaginiNazioni(pdf, Gara.Atleti.Values.ToArray)
            End If
            .BeginPage()
            Call Obterex.PDF.AggiungiNumeroPagina(pdf)
            ' The heading text comes from StdPdf's GetTestoClassifica(False) and is fetched again
            ' at each page break.
            testoClassifica = Prints.STD.StdPdf.Instance.GetTestoClassifica(False)
            Obterex.PDF.AggiungiIntestazione(pdf, testoClassifica, Gara, startTime)

            Dim ypos As Single = Obterex.PDF.GetInizioY
            Dim nIntestazione As Boolean = False


            If tutte Then
                Dim n As Integer = 0
                For Each _categoria As DatiCategoriaAccorpata In Gara.Accorpate
                    ' Here n is counted at the top of the loop, so the last merged category has n
                    ' equal to Count. With 3 categories, n = 1 and n = 2 can break but n = 3
                    ' cannot.
                    n += 1
                    ' Positions are computed before the filters, so an empty category is skipped
                    ' when NonStampareCatVuote is set, even if StampaClassifica is on.
                    Dim posizioni As List(Of DatiAtleta) = Gara.GetPosizioni(_categoria, Helpers.Instance.MostraPunti())
                    If posizioni.Count <= 0 AndAlso MyEngine.Instance.Opzioni.NonStampareCatVuote Then
                        Continue For
                    End If
                    If Not _categoria.StampaClassifica Then
                        Continue For
                    End If
                    ' Statistics text and the MostraPunti flag both come from shared helpers, so
                    ' the list matches what StdPdf would print.
                    Dim statistiche As String = Prints.STD.StdPdf.Instance.GetStatisticheClassifica(_categoria, False)
                    CreaPDFClassificaCategoria(pdf, posizioni, _categoria, statistiche, ypos, nIntestazione, startTime, False, Helpers.Instance.MostraPunti(), "")

                    If unaCategoriaPerPagina And ypos <> Obterex.PDF.GetInizioY And n < Gara.Accorpate.Count Then
                        .EndPage()
                        .BeginPage()
                        Obterex.PDF.AggiungiNumeroPagina(pdf)
                        testoClassifica = Prints.STD.StdPdf.Instance.GetTestoClassifica(False)
                        Obterex.PDF.AggiungiIntestazione(pdf, testoClassifica, Gara, startTime)
                        ypos = Obterex.PDF.GetInizioY
                    End If
                Next
            Else
                ' The single-category path applies neither the empty-category filter nor the
                ' StampaClassifica flag.
                If Not categoria Is Nothing Then
                    Dim posizioni As List(Of DatiAtleta) = Gara.GetPosizioni(categoria, Helpers.Instance.MostraPunti())
                    Dim statistiche As String = Prints.STD.StdPdf.Instance.GetStatisticheClassifica(categoria, False)
                    CreaPDFClassificaCategoria(pdf, posizioni, categoria, statistiche, ypos, nIntestazione, startTime, False, Helpers.Instance.MostraPunti(), "")
                End If
            End If

            .EndPage()
            Call Obterex.PDF.AggiungiFondoPagina(pdf)
            .ClosePDFFile()

        End With
        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Function

    ''' <summary>
    ''' Each sub-ranking is rendered in one of three modes: overall, points-based, or split per race
    ''' category. No explicit page breaks are made here; one-per-page mode works only by resetting
    ''' ypos.
    ''' </summary>
    Public Function ExpPDFSottoClassifiche(ByRef StrPercorsoFilePdf As String, ByVal scs As List(Of DatiSottoclassifica), _
            Optional ByVal unaCategoriaPerPagina As Boolean = False) As Boolean

        If Obterex.MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Obterex.Prints.STD.StdPdf.Instance.ExpPDFSottoClassifiche(StrPercorsoFilePdf, scs, unaCategoriaPerPagina)
        End If

        Dim startTime As Date = Date.Now
        Dim pdf As New clsPDFCreator
        With pdf
            Dim testoClassifica As String
            If Not Obterex.PDF.InizializzaPDF(pdf, StrPercorsoFilePdf, LMP.T("Classifica"), clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then
                Return False
            End If
            Call Obterex.PDF.SetFontsImmagini(pdf)
            If Obterex.MyEngine.Instance.Opzioni.StampaBandiera Then
                pdf.EncodeASCII85 = True
                Obterex.PDF.SetImmaginiNazioni(pdf, Gara.Atleti.Values.ToArray)
            End If

            .BeginPage()
            Call Obterex.PDF.AggiungiNumeroPagina(pdf)
            testoClassifica = Prints.STD.StdPdf.Instance.GetTestoClassifica(False)
            Obterex.PDF.AggiungiIntestazione(pdf, testoClassifica, Gara, startTime)

            Dim ypos As Single = Obterex.PDF.GetInizioY
            Dim nIntestazione As Boolean = False

            For Each sc As DatiSottoclassifica In scs
                ' The race scoring type is saved so it can be temporarily replaced by the
                ' sub-ranking's own scoring when RicalcolaPunti is set. It must be restored before
                ' every exit from this iteration.
                Dim tp As PunteggiType = Gara.TipoPunteggio
                If sc.RicalcolaPunti Then Gara.TipoPunteggio = sc.Punteggio

                ' ClassificaGenerale takes priority over ClassificaPunti. Only when both are off
                ' does the per-category branch run.
                If sc.ClassificaGenerale Then

                    Dim posizioni As List(Of DatiAtleta) = sc.GetPosizioniGenerale(Gara)
                    If posizioni.Count <= 0 AndAlso MyEngine.Instance.Opzioni.NonStampareCatVuote Then
                        ' Restores the scoring type here because Continue For skips the restore at
                        ' the bottom of the loop.
                        Gara.TipoPunteggio = tp
                        Continue For
                    End If
                    ' Points are shown only when the sub-ranking recalculates them, and no
                    ' statistics text is passed.
                    CreaPDFClassificaCategoria(pdf, posizioni, sc, "", ypos, nIntestazione, startTime, False, sc.RicalcolaPunti, "")
                    If unaCategoriaPerPagina Then
                        ' Instead of ending the page, ypos is set to 0, and the next renderer call
                        ' receives that value.
                        ypos = 0
                    End If

                ElseIf sc.ClassificaPunti Then

                    ' Points-mode positions come from GetPosizioniGeneralePunti, and points are
                    ' always shown in this branch.
                    Dim posizioni As List(Of DatiAtleta) = sc.GetPosizioniGeneralePunti(Gara)
                    If posizioni.Count <= 0 AndAlso MyEngine.Instance.Opzioni.NonStampareCatVuote Then
                        Gara.TipoPunteggio = tp
                        Continue For
                    End If
                    CreaPDFClassificaCategoria(pdf, posizioni, sc, "", ypos, nIntestazione, startTime, False, True, "")
                    If unaCategoriaPerPagina Then
                        ypos = 0
                    End If

                Else

                    ' The original name is kept so it can be restored after the per-category
                    ' titles below overwrite sc.Nome.
                    Dim nome As String = sc.Nome

                    For Each cat As DatiCategoria In Gara.Categorie.Values

                        ' Filtri is tested as a bit flag. When the Categoria bit is set, only the
                        ' race category whose Nome equals sc.Categoria is printed.
                        If CBool(sc.Filtri And TypeFiltroSC.Categoria) Then
                            If Not cat.Nome = sc.Categoria Then
                                Continue For
                            End If
                        End If

                        Dim posizioni As List(Of DatiAtleta) = sc.GetPosizioni(Gara, cat)
                        If posizioni.Count <= 0 AndAlso MyEngine.Instance.Opzioni.NonStampareCatVuote Then
                            ' This Continue For only moves to the next category, so the
                            ' scoring-type restore at the end still runs.
                            Continue For
                        End If

                        ' The title is temporarily made "name - category", for example "Under 20 -
                        ' Women", so each block shows which category it covers.
                        sc.Nome = String.Format("{0} - {1}", nome, cat.Nome)
                        CreaPDFClassificaCategoria(pdf, posizioni, sc, "", ypos, nIntestazione, startTime, False, Helpers.Instance.MostraPunti(), "")
                        If unaCategoriaPerPagina Then
                            ypos = 0
                        End If
                    Next

                    ' Restores the name so later code sees the sub-ranking's own name, not the
                    ' last category's title.
                    sc.Nome = nome

                End If

                ' Reached by every path that does not Continue, putting back the race scoring type
                ' saved before this sub-ranking.
                Gara.TipoPunteggio = tp
            Next

            ' Same closing order as the other exports: end the page, add the footer, then close
            ' the file.
            .EndPage()
            Call Obterex.PDF.AggiungiFondoPagina(pdf)
            .ClosePDFFile()

        End With
        Return True
    End Function

End Class
