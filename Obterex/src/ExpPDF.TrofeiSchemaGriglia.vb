' Builds PDF reports with clsPDFCreator on A4 portrait: two team rankings (ArgeAlp and
' TrofeoRegioni), each with a relay table, an individual table and an overall table, and a
' printout of three SourceGrid grids. Each method follows the same order of calls: InizializzaPDF,
' SetFontsImmagini, optional flag images, BeginPage, page number and header, the drawing, EndPage,
' and finally ClosePDFFile. Text is placed at absolute x,y page coordinates, where y starts high
' and is decreased as each line is drawn further down the page. The ArgeAlp and grid methods hand
' the whole job to Prints.STD.StdPdf when the Unicode print option is on.
Imports System.Globalization
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Relays
Imports SourceGrid
Imports SourceGrid.Cells
Imports Evnovo.Nations

Partial Public Class ExpPDF

#Region "PDF Classifiche"

    ''' <summary>
    ''' Draws the ArgeAlp ranking on a single page. Relay comes first, then individual, then overall
    ''' (Finale), each in the order returned by manager.GetPosizioni. Returns False only when the
    ''' PDF cannot be initialised, and True otherwise.
    ''' </summary>
    Public Function ExpPDFClassificaArgeAlp(manager As ArgeAlp, StrPercorsoFilePdf As String, intestazione As String) As Boolean


        ' With the Unicode option on, the Unicode printer produces the file and none of the
        ' drawing below runs.
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Prints.STD.StdPdf.Instance.ExpPDFClassificaArgeAlp(manager, StrPercorsoFilePdf, intestazione)
        End If


        ' The timestamp is taken once here and passed to the header.
        Dim DtOra = Date.Now

        Dim clsPDF As New clsPDFCreator
        With clsPDF

            ' If initialisation fails, the method returns before any page is begun.
            If Not InizializzaPDF(clsPDF, StrPercorsoFilePdf, LMP.T("Classifica"), PDF.clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then Return False

            SetFontsImmagini(clsPDF)


            ' ASCII85 encoding is switched on before the flag images are registered. The images
            ' come from the nations of all athletes in Gara, not only from the teams listed.
            If MyEngine.Instance.Opzioni.StampaBandiera Then
                clsPDF.EncodeASCII85 = True
                SetImmaginiNazioni(clsPDF, Gara.Atleti.Values.ToArray)
            End If


            .BeginPage()

            AggiungiNumeroPagina(clsPDF)

            AggiungiIntestazione(clsPDF, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, DtOra)

            ' Despite its name, defX is the starting y of the first section title.
            Dim defX = 25.6

            'Stampo la classifica della staffetta
            Dim y As Single = defX

            .DrawText(1, y, LMP.T("Staffetta"), "Fnt6", 14, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.6
            .DrawText(1, y, LMP.T("Team"), "Fnt6", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)


            ' Each relay category gets a column 0.6 wide starting at x 7. With k = 2 the header
            ' starts at 8.2.
            For k = 0 To manager.CategorieStaffetta.Count - 1
                Dim key = manager.CategorieStaffetta(k)
                ' The elite names are shortened only for the header text. The score lookup further
                ' down still uses the full category name.
                If key = "H ELITE" Then key = "HE"
                If key = "D ELITE" Then key = "DE"

                .DrawText(7 + k * 0.6, y, key, "Fnt6", 8, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            Next
            ' The total header follows the last category column. With 4 categories it is placed at
            ' 7 + 0.6 + 2.4 = 10.0.
            .DrawText(7 + 0.6 + manager.CategorieStaffetta.Count * 0.6, y, LMP.T("Tot"), "Fnt6", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.5

            ' maxX is the width passed to TroncaStringa for shortening team names. It is picked by
            ' the flag option because the flag is drawn at x 6.4.
            Dim maxX As Integer = CInt(IIf(MyEngine.Instance.Opzioni.StampaBandiera, 4.9, 5.3))
            For Each dati In manager.GetPosizioni(TypeClassificaArgeAlp.Staffetta)
                .DrawText(1, y, PDF.TroncaStringa(clsPDF, dati.Team.Nome, maxX), "Fnt1", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                If MyEngine.Instance.Opzioni.StampaBandiera Then
                    StampaNazione(clsPDF, dati.Team.Nazione, 0 + 6.4, y)
                End If
                For k = 0 To manager.CategorieStaffetta.Count - 1
                    Dim punti As Double = 0
                    ' A team with no score for a category shows "-" instead of a number. The score
                    ' is right-aligned at 7.4 + k*0.6, so it ends just under the header that
                    ' starts at 7 + k*0.6.
                    If dati.PuntiCategoriaS.TryGetValue(manager.CategorieStaffetta(k), punti) Then
                        .DrawText(7 + 0.4 + k * 0.6, y, punti, "Fnt1", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    Else
                        .DrawText(7 + 0.4 + k * 0.6, y, "-", "Fnt1", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    End If
                Next

                ' The relay total is right-aligned 0.6 past the total header. With 4 categories it
                ' ends at 10.6, under a header that starts at 10.0.
                .DrawText(7 + 1.2 + manager.CategorieStaffetta.Count * 0.6, y, dati.PuntiS, "Fnt6", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)


                ' Each team row is 0.4 below the previous one. A section title is drawn 0.8 below
                ' the last row of the preceding section.
                y -= 0.4
            Next


            'Stampo la classifica degli individuali
            y -= 0.8

            .DrawText(1, y, LMP.T("Individuale"), "Fnt6", 14, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.6
            .DrawText(1, y, LMP.T("Team"), "Fnt6", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)


            ' Individual categories use narrow 0.45 columns. Elite categories use 1.0 columns
            ' because each holds two scores side by side.
            Dim largh As Single = 0.45
            Dim largh2 As Single = 1
            For k = 0 To manager.CategorieIndividuale.Count - 1
                Dim key = manager.CategorieIndividuale(k)
                .DrawText(7 + k * largh, y, (key), "Fnt6", 5, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            Next
            For k = 0 To manager.CategorieElite.Count - 1
                Dim key = manager.CategorieElite(k)
                ' Elite headers start after all the individual columns. With 10 individual
                ' categories, elite k = 0 starts at 7 + 0.4 + 4.5 = 11.9.
                .DrawText(7 + 0.4 + manager.CategorieIndividuale.Count * largh + k * largh2, y, (key), "Fnt6", 5, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            Next

            .DrawText(7 + 0.8 + manager.CategorieIndividuale.Count * largh + manager.CategorieElite.Count * largh2, y, LMP.T("Tot"), "Fnt6", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.5

            For Each dati In manager.GetPosizioni(TypeClassificaArgeAlp.Individuale)
                .DrawText(1, y, PDF.TroncaStringa(clsPDF, dati.Team.Nome, maxX), "Fnt1", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                If MyEngine.Instance.Opzioni.StampaBandiera Then
                    StampaNazione(clsPDF, dati.Team.Nazione, 0 + 6.4, y)
                End If
                For k = 0 To manager.CategorieIndividuale.Count - 1
                    Dim punti As Double = 0
                    If (dati.PuntiCategoriaI.TryGetValue(manager.CategorieIndividuale(k), punti)) Then
                        ' Individual category scores are passed as Double without a format. The
                        ' elite scores below are formatted with one decimal.
                        .DrawText(7 + 0.4 + k * largh, y, punti, "Fnt1", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    Else
                        .DrawText(7 + 0.4 + k * largh, y, "-", "Fnt1", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    End If
                Next

                ' kOffset is the number of narrow individual columns that come before the elite
                ' block.
                Dim kOffset As Integer = manager.CategorieIndividuale.Count
                For k = 0 To manager.CategorieElite.Count - 1
                    Dim punti As Double = 0
                    Dim key = manager.CategorieElite(k)
                    If (dati.PuntiCategoriaI.TryGetValue(key, punti)) Then
                        ' The invariant culture always prints a decimal point. With 10 individual
                        ' categories, elite k = 0 is right-aligned at 7 + 0.6 + 4.5 = 12.1.
                        .DrawText(7 + 0.6 + kOffset * largh + k * largh2, y, String.Format(CultureInfo.InvariantCulture, "{0:F1}", punti), "Fnt1", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    Else
                        .DrawText(7 + 0.6 + kOffset * largh + k * largh2, y, "-", "Fnt1", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    End If
                    ' The second elite score is stored under the same category key with the suffix
                    ' "##2". It is drawn half an elite column (0.5) to the right, so for the
                    ' example above it lands at 12.6.
                    key = $"{key}##2"
                    If (dati.PuntiCategoriaI.TryGetValue(key, punti)) Then
                        .DrawText(7 + 0.6 + kOffset * largh + k * largh2 + largh2 / 2, y, String.Format(CultureInfo.InvariantCulture, "{0:F1}", punti), "Fnt1", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    Else
                        .DrawText(7 + 0.6 + kOffset * largh + k * largh2 + largh2 / 2, y, "-", "Fnt1", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    End If
                Next

                ' This interpolation uses the current culture, unlike the invariant formatting of
                ' the elite cells. With 10 individual and 2 elite categories, the total ends at 7
                ' + 1.2 + 4.5 + 2 = 14.7.
                .DrawText(7 + 1.2 + kOffset * largh + manager.CategorieElite.Count * largh2, y, $"{dati.PuntiI:F1}", "Fnt6", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)

                y -= 0.4
            Next

            'Stampo la classifica generale
            y -= 0.8

            ' The overall title appends the caller's intestazione text.
            .DrawText(1, y, LMP.T("Classifica") & " " & intestazione, "Fnt6", 14, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.6
            .DrawText(1, y, LMP.T("Team"), "Fnt6", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            ' The overall table uses fixed columns. Headers start at x 7, 10 and 13, and the
            ' one-decimal values are right-aligned at 8, 11 and 14.
            .DrawText(7, y, LMP.T("Staffetta"), "Fnt6", 8, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            .DrawText(10, y, LMP.T("Individuale"), "Fnt6", 8, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            .DrawText(13, y, LMP.T("Totale"), "Fnt6", 8, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.5
            For Each dati In manager.GetPosizioni(TypeClassificaArgeAlp.Finale)
                .DrawText(1, y, PDF.TroncaStringa(clsPDF, dati.Team.Nome, maxX), "Fnt1", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                If MyEngine.Instance.Opzioni.StampaBandiera Then
                    StampaNazione(clsPDF, dati.Team.Nazione, 0 + 6.4, y)
                End If
                .DrawText(8, y, $"{dati.PuntiS:F1}", "Fnt1", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                .DrawText(11, y, $"{dati.PuntiI:F1}", "Fnt1", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                .DrawText(14, y, $"{dati.PuntiTotali:F1}", "Fnt6", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                y -= 0.4
            Next
            y -= 0.8


            ' All three tables go onto this single page, whatever the number of teams.
            .EndPage()

            AggiungiFondoPagina(clsPDF)

            .ClosePDFFile()

        End With

        Return True

    End Function

    ''' <summary>
    ''' Draws the TrofeoRegioni ranking on a single page with the same layout as ArgeAlp. The order
    ''' differs: individual comes first, then relay, then overall. Scores are shown rounded to whole
    ''' numbers (F0), and there are no elite columns.
    ''' </summary>
    Public Function ExpPDFClassificaTrofeoRegioni(manager As TrofeoRegioni, StrPercorsoFilePdf As String) As Boolean


        If MyEngine.Instance.Opzioni.StampaUnicode Then
        End If

        Dim DtOra = Date.Now

        Dim clsPDF As New clsPDFCreator
        With clsPDF

            If Not InizializzaPDF(clsPDF, StrPercorsoFilePdf, LMP.T("Classifica"), PDF.clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then Return False

            SetFontsImmagini(clsPDF)


            If MyEngine.Instance.Opzioni.StampaBandiera Then
                clsPDF.EncodeASCII85 = True
                SetImmaginiNazioni(clsPDF, Gara.Atleti.Values.ToArray)
            End If


            .BeginPage()

            AggiungiNumeroPagina(clsPDF)

            AggiungiIntestazione(clsPDF, Prints.STD.StdPdf.Instance.GetTestoClassifica(False), Gara, DtOra)

            Dim defX = 25.6

            ' maxX is the same name width as in ArgeAlp, and the flag is again drawn at x 6.4.
            Dim maxX As Integer = CInt(IIf(MyEngine.Instance.Opzioni.StampaBandiera, 4.9, 5.3))


            'Stampo la classifica degli individuali
            Dim y As Single = defX

            .DrawText(1, y, LMP.T("Individuale"), "Fnt6", 14, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.6
            .DrawText(1, y, LMP.T("Team"), "Fnt6", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)

            Dim largh As Single = 0.45
            For k = 0 To manager.CategorieIndividuale.Count - 1
                Dim key = ""
                ' Headers use the manager's short names when there is one. Otherwise they fall
                ' back to the full category name, which stays the key for the score lookup.
                If Not manager.NomiBreviIndividuale.TryGetValue(manager.CategorieIndividuale(k), key) Then key = manager.CategorieIndividuale(k)
                .DrawText(7 + k * largh, y, (key), "Fnt6", 5, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            Next


            .DrawText(7 + 0.8 + manager.CategorieIndividuale.Count * largh, y, LMP.T("Tot"), "Fnt6", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.5

            For Each dati In manager.GetPosizioni(TypeClassificaTrofeoRegioni.Individuale)
                .DrawText(1, y, PDF.TroncaStringa(clsPDF, dati.Team.Nome, maxX), "Fnt1", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                If MyEngine.Instance.Opzioni.StampaBandiera Then
                    StampaNazione(clsPDF, dati.Team.Nazione, 0 + 6.4, y)
                End If
                For k = 0 To manager.CategorieIndividuale.Count - 1
                    Dim punti As Double = 0
                    If dati.PuntiCategoriaI.TryGetValue(manager.CategorieIndividuale(k), punti) Then
                        ' Scores are rounded to whole numbers. A category missing for a team
                        ' prints "-".
                        .DrawText(7 + 0.4 + k * largh, y, $"{punti:F0}", "Fnt1", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    Else
                        .DrawText(7 + 0.4 + k * largh, y, "-", "Fnt1", 7, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    End If
                Next

                ' The total uses the same 0.45 spacing as largh. With 8 categories it ends at 7 +
                ' 1.2 + 3.6 = 11.8.
                .DrawText(7 + 1.2 + manager.CategorieIndividuale.Count * 0.45, y, $"{dati.PuntiI:F0}", "Fnt6", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)

                y -= 0.4
            Next


            y -= 0.8

            'Stampo la classifica della staffetta
            .DrawText(1, y, LMP.T("Staffetta"), "Fnt6", 14, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.6
            .DrawText(1, y, LMP.T("Team"), "Fnt6", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)

            For k = 0 To manager.CategorieStaffetta.Count - 1
                Dim key = ""
                ' Relay headers get the same short-name fallback, through NomiBreviStaffetta.
                If Not manager.NomiBreviStaffetta.TryGetValue(manager.CategorieStaffetta(k), key) Then key = manager.CategorieStaffetta(k)
                .DrawText(7 + k * 0.6, y, key, "Fnt6", 8, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            Next
            .DrawText(7 + 0.6 + manager.CategorieStaffetta.Count * 0.6, y, LMP.T("Tot"), "Fnt6", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.5

            For Each dati In manager.GetPosizioni(TypeClassificaTrofeoRegioni.Staffetta)
                .DrawText(1, y, PDF.TroncaStringa(clsPDF, dati.Team.Nome, maxX), "Fnt1", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                If MyEngine.Instance.Opzioni.StampaBandiera Then
                    StampaNazione(clsPDF, dati.Team.Nazione, 0 + 6.4, y)
                End If
                For k = 0 To manager.CategorieStaffetta.Count - 1
                    Dim punti As Double = 0
                    If dati.PuntiCategoriaS.TryGetValue(manager.CategorieStaffetta(k), punti) Then
                        .DrawText(7 + 0.4 + k * 0.6, y, $"{punti:F0}", "Fnt1", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    Else
                        .DrawText(7 + 0.4 + k * 0.6, y, "-", "Fnt1", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                    End If
                Next

                ' The relay total is passed as a Double without the F0 format used for the cells
                ' before it.
                .DrawText(7 + 1.2 + manager.CategorieStaffetta.Count * 0.6, y, dati.PuntiS, "Fnt6", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)


                y -= 0.4
            Next

            'Stampo la classifica generale
            y -= 0.8

            ' Compared with ArgeAlp, the overall columns are swapped: individual is at 7/8 and
            ' relay at 10/11.
            .DrawText(1, y, LMP.T("Classifica"), "Fnt6", 14, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.6
            .DrawText(1, y, LMP.T("Team"), "Fnt6", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            .DrawText(7, y, LMP.T("Individuale"), "Fnt6", 8, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            .DrawText(10, y, LMP.T("Staffetta"), "Fnt6", 8, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            .DrawText(13, y, LMP.T("Totale"), "Fnt6", 8, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            y -= 0.5
            For Each dati In manager.GetPosizioni(TypeClassificaTrofeoRegioni.Finale)
                .DrawText(1, y, PDF.TroncaStringa(clsPDF, dati.Team.Nome, maxX), "Fnt1", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
                If MyEngine.Instance.Opzioni.StampaBandiera Then
                    StampaNazione(clsPDF, dati.Team.Nazione, 0 + 6.4, y)
                End If
                .DrawText(8, y, $"{dati.PuntiI:F0}", "Fnt1", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                .DrawText(11, y, $"{dati.PuntiS:F0}", "Fnt1", 9, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                .DrawText(14, y, $"{dati.PuntiTotali:F0}", "Fnt6", 10, PDF.clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
                y -= 0.4
            Next
            y -= 0.8


            .EndPage()

            AggiungiFondoPagina(clsPDF)

            .ClosePDFFile()

        End With

        Return True

    End Function

#End Region

    ''' <summary>
    ''' Prints three SourceGrid grids. The first page holds the percorsi and categorie grids side by
    ''' side. The griglia grid then follows, one row per line, spread over as many pages as needed.
    ''' </summary>
    Public Function StampaSchemaGriglia(StrPercorsoFilePdf As String, griglia As Grid, percorsi As Grid, categorie As Grid) As Boolean

        If MyEngine.Instance.Opzioni.StampaUnicode Then
            ' With the Unicode option set, printing is handed to the Unicode printer.
            Return Prints.STD.StdPdf.Instance.StampaSchemaGriglia(StrPercorsoFilePdf, griglia, percorsi, categorie)
        End If

        Dim clsPDF As New clsPDFCreator

        ' y0 = 29 is the top line of each griglia page. The first page places its two grids at
        ' fixed coordinates instead.
        Dim y0 As Single = 29
        Dim y As Single = y0

        With clsPDF
            If Not InizializzaPDF(clsPDF, StrPercorsoFilePdf, LMP.T("Griglia"), PDF.clsPDFCreator.pdfPaperSize.pdfA4, 0, 0, clsPDFCreator.pdfPageOrientation.pdfPortrait) Then Return False
            SetFontsImmagini(clsPDF)

            .BeginPage()
            ' The two titles sit at y 28 with their grids starting at y 27. Percorsi starts at x 2
            ' and categorie at x 12.
            .DrawText(2, 28, LMP.T("PERCORSI"), "Fnt1", 12, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            DrawGrid(clsPDF, percorsi, 2, 27)

            .DrawText(11, 28, LMP.T("CATEGORIE"), "Fnt1", 12, PDF.clsPDFCreator.pdfTextAlign.pdfAlignLeft, 0)
            DrawGrid(clsPDF, categorie, 12, 27)
            .EndPage()

            y = y0
            ' Each grid row moves y down by 0.3, and a new page is started once y drops below 2,
            ' which gives roughly 90 rows per page.
            For rr = 0 To griglia.RowsCount - 1
                ' y equals y0 only at the start and right after a page has been ended, so a page
                ' is begun exactly when a row needs one.
                If y = y0 Then .BeginPage()

                Dim c = 0
                ' Cells are read left to right until the first empty cell or the last column, so a
                ' gap in a row ends that row.
                While c < griglia.ColumnsCount
                    Dim cella As ICell = griglia(rr, c)
                    If cella Is Nothing Then Exit While

                    ' Every column is a fixed 2 units wide starting at x 2, so column 3 is drawn
                    ' at x 8.
                    Dim x = 2 + c * 2
                    DrawCell(clsPDF, cella, x, y)

                    c += 1
                End While

                y -= 0.3
                If y < 2 Then
                    .EndPage()
                    y = y0
                End If

            Next

            ' The last page is ended only if it received rows. When the final row already ended a
            ' page, or griglia has no rows, y is back at y0 and nothing is left open.
            If y <> y0 Then .EndPage()


            .ClosePDFFile()
        End With

        Return True

    End Function

End Class
