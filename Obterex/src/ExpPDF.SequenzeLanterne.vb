' Builds PDF reports about a competition: one athlete's course and punch sequences, the control
' points used by the courses, how many athletes are expected at each point, athletes that have a
' GPS value, and each listed athlete's course. Every function first checks the Unicode print
' option and, when it is set, returns whatever the StdPdf singleton produces for the same request.
' Otherwise it creates a clsPDFCreator, initialises it through PDF.InizializzaPDF (returning False
' on failure), sets fonts, and then draws text at fixed page coordinates between BeginPage and
' EndPage before ClosePDFFile. The vertical position starts near the top of the page and decreases
' as rows are written. The data is read from Gara through its Percorsi and Atleti collections and
' GetPercorso.
Option Explicit On

Imports System.Drawing.Printing
Imports Obterex.Prints
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Partial Public Class ExpPDF

#Region "Stampa Classi e Categoria"

    ''' <summary>
    ''' Prints a single page for one athlete with identity and time fields, and then three rows of
    ''' point codes: the planned sequence of the athlete's course, the athlete's own point list
    ''' (MODIFICATA) and the punches held in tempi (ORIGINALE). The code rows advance x by 0.6 from
    ''' 1.5. Once x passes 20, they drop 0.4 and restart at 1.5, so 1.5 + 0.6 × 31 = 20.1 puts 31
    ''' codes on each printed row.
    ''' </summary>
    Public Function StampaSequenza(StrPercorsoFilePdf As String,
                               atleta As DatiAtleta,
                               tempi As DatiSITempi) As Boolean

        ' In Unicode mode the whole report is produced elsewhere and this method draws nothing.
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return Prints.STD.StdPdf.Instance.StampaSequenza(StrPercorsoFilePdf, atleta, tempi)

        Dim doc As New clsPDFCreator
        With doc
            Dim linea As Single
            Dim linea1 As Single
            Dim p As DatiPercorso

            ' Returns before any page is begun, so a failed initialisation leaves nothing to end
            ' or close.
            If Not PDF.InizializzaPDF(doc, StrPercorsoFilePdf, LMP.T("Punti")) Then Return False

            PDF.SetFontsImmagini(doc)

            .BeginPage()

            .DrawText(1.5, 28, LMP.T("SEQUENZA PUNTI"), "Fnt1", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            linea = 27
            linea1 = 0

            ' p is Nothing when the athlete has no resolvable course. The course-name cell and the
            ' PERCORSO row both check for this.
            p = Gara.GetPercorso(atleta)

            .DrawText(1.5, linea, LMP.T("Nome"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(5.5, linea, LMP.T("Naz"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(6.5, linea, LMP.T("Società"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(12, linea, LMP.T("Percorso"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(14, linea, LMP.T("Categoria"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(16, linea, LMP.T("Partenza"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(17.5, linea, LMP.T("Arrivo"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(19, linea, LMP.T("Totale"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            ' Value rows sit 0.3 below their label row, and label groups are separated by 0.6.
            linea -= 0.3

            .DrawText(1.5, linea, PDF.TroncaStringa(doc, atleta.GetNome, "Fnt1", 8, 4.0), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(5.5, linea, atleta.Nazione, "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(6.5, linea, PDF.TroncaStringa(doc, atleta.GetNomeSocieta(), "Fnt1", 8, 5.5), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(12, linea, PDF.TroncaStringa(doc, CStr(If(p Is Nothing, "", p.Nome)), "Fnt1", 8, 3), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(14, linea, PDF.TroncaStringa(doc, atleta.Categoria, "Fnt1", 8, 2), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(16, linea, Utils.Instance.TsToString(atleta.TempoPartenza), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(17.5, linea, Utils.Instance.TsToString(atleta.TempoArrivo), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(19, linea, Utils.Instance.TsToString(atleta.TempoTotale), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            linea -= 0.6

            .DrawText(14.5, linea, LMP.T("SubJudice"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(16, linea, LMP.T("Penalità"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(17.5, linea, LMP.T("Abbuono"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(19, linea, LMP.T("Attrav."), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            linea -= 0.3

            ' IIf returns Object, so CStr turns the chosen text into a String for DrawText.
            .DrawText(14.5, linea, CStr(IIf(atleta.SubJudice, "Sì", "No")), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(16, linea, Utils.Instance.TsToString(atleta.TempoPenalita), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(17.5, linea, Utils.Instance.TsToString(atleta.TempoAbbuono), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(19, linea, Utils.Instance.TsToString(atleta.TempoAttraversamenti), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            linea -= 0.6
            .DrawText(1.5, linea, LMP.T("Note Auto"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(10, linea, LMP.T("Note"), "Fnt6", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            linea -= 0.3

            .DrawText(1.5, linea, PDF.TroncaStringa(doc, atleta.NoteAuto, "Fnt1", 8, 8.5), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(10, linea, PDF.TroncaStringa(doc, atleta.Note, "Fnt1", 8, 12), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            linea -= 1

            .DrawText(1.5, linea, LMP.T("PERCORSO"), "Fnt6", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            linea -= 0.4

            ' Without a course, a placeholder text is printed and no code row is drawn.
            If p Is Nothing Then
                .DrawText(2.5, linea, LMP.T("Nessun percorso"), "Fnt5", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            Else
                linea1 = 1.5
                ' Wraps the course codes as described for this method. linea keeps the lowest row
                ' used, so the next section starts below it.
                For i = 0 To p.NumeroPunti - 1
                    .DrawText(linea1, linea, String.Format("{0}", p.SequenzaPunti(i)), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    linea1 += .6
                    If linea1 > 20 Then
                        linea -= 0.4
                        linea1 = 1.5
                    End If
                Next
            End If

            linea -= 0.5

            .DrawText(1.5, linea, LMP.T("MODIFICATA"), "Fnt6", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            linea -= 0.4
            linea1 = 1.5
            ' Lists the athlete's current point codes, which can differ from the course sequence
            ' above and the raw punches below.
            For i = 0 To atleta.NumeroPunti - 1
                .DrawText(linea1, linea, String.Format("{0}", atleta.CodicePunto(i)), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                linea1 += .6
                If linea1 > 20 Then
                    linea -= 0.4
                    linea1 = 1.5
                End If
            Next

            linea -= 0.5

            .DrawText(1.5, linea, LMP.T("ORIGINALE"), "Fnt6", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            linea -= 0.4
            linea1 = 1.5
            ' Lists the codes from the punch data passed in, so the three rows can be compared
            ' code by code.
            For i = 0 To tempi.NumeroPunzonature - 1
                .DrawText(linea1, linea, String.Format("{0}", tempi.CodicePunto(i)), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                linea1 += .6
                If linea1 > 20 Then
                    linea -= 0.4
                    linea1 = 1.5
                End If
            Next

            .EndPage()

            .ClosePDFFile()

        End With


        Return True
    End Function

    ''' <summary>
    ''' Lists every distinct point code used by any course, sorted ascending, in columns. A numbered
    ''' guide from 1 to 40 runs down the left edge.
    ''' </summary>
    Public Function StampaLanterne(StrPercorsoFilePdf As String) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return Prints.STD.StdPdf.Instance.StampaLanterne(StrPercorsoFilePdf)

        Dim doc As New clsPDFCreator
        Dim linea As Single = 25.6
        Dim colonna As Single = 2.5

        With doc

            If Not PDF.InizializzaPDF(doc, StrPercorsoFilePdf, LMP.T("Lanterne")) Then Return False

            PDF.SetFontsImmagini(doc)

            .BeginPage()

            PDF.AggiungiNumeroPagina(doc)
            PDF.AggiungiIntestazione(doc, LMP.T("LANTERNE USATE"), Gara, DateTime.Now)

            ' Codes are de-duplicated with Contains before Sort. A code shared by several courses
            ' therefore appears once.
            Dim lanterne As New List(Of Integer)
            For Each percorso As DatiPercorso In Gara.Percorsi.Values
                For i = 0 To percorso.NumeroPunti - 1
                    If Not lanterne.Contains(percorso.SequenzaPunti(i)) Then lanterne.Add(percorso.SequenzaPunti(i))
                Next
            Next
            lanterne.Sort()

            ' Numbers run from y 25.6 down in steps of 0.5, which matches the 40 slots each code
            ' column holds below.
            For i = 1 To 40
                .DrawText(1.5, linea, String.Format("{0}", i), "Fnt1", 5, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                linea -= .5
            Next

            linea = 25.6
            ' Each column starts at 25.6 and wraps when y drops under 6. After 39 codes y is 6.1,
            ' and the 40th leaves 5.6, so every column holds exactly 40 codes beside the 1 to 40
            ' guide. Columns are 1 apart from x 2.5.
            For Each codice As Integer In lanterne
                .DrawText(colonna, linea, String.Format("{0}", codice), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                linea -= .5
                If linea < 6 Then
                    colonna += 1
                    linea = 25.6
                End If
            Next

            ' The total is the number of distinct codes, not the number of course positions.
            .DrawText(2.5, 4, LMP.T("TOT: {0}", lanterne.Count), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)

            .EndPage()

            ' The footer is added after the last EndPage and before the file is closed, as in the
            ' other list reports.
            PDF.AggiungiFondoPagina(doc)

            .ClosePDFFile()

        End With

        Return True
    End Function

    ''' <summary>
    ''' Counts, for each point code used by any course, how many athletes who are not vacant have it
    ''' in their course. It prints code and count pairs in columns and ends with a FIN entry holding
    ''' the number of such athletes.
    ''' </summary>
    Public Function StampaLanternePassaggi(StrPercorsoFilePdf As String) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return Prints.STD.StdPdf.Instance.StampaLanternePassaggi(StrPercorsoFilePdf)

        Dim doc As New clsPDFCreator
        Dim linea As Single = 25.6
        Dim colonna As Single = 2.5

        With doc

            If Not PDF.InizializzaPDF(doc, StrPercorsoFilePdf, LMP.T("Passaggi Lanterne")) Then Return False

            PDF.SetFontsImmagini(doc)

            .BeginPage()

            PDF.AggiungiNumeroPagina(doc)
            PDF.AggiungiIntestazione(doc, LMP.T("PASSAGGI LANTERNE"), Gara, DateTime.Now)

            ' Every code from every course is first added with a count of 0. Codes that no
            ' athlete's course contains still appear, printed with 0.
            Dim lanterneAll As New Dictionary(Of Integer, Integer)
            For Each percorso As DatiPercorso In Gara.Percorsi.Values
                For i = 0 To percorso.NumeroPunti - 1
                    If Not lanterneAll.ContainsKey(percorso.SequenzaPunti(i)) Then lanterneAll(percorso.SequenzaPunti(i)) = 0
                Next
            Next

            ' numPartiti counts every athlete that is not vacant, including those whose course
            ' cannot be resolved, so it can exceed the count for any single code.
            Dim numPartiti = 0
            For Each atleta As DatiAtleta In Gara.Atleti.Values
                If atleta.Vacante Then
                    Continue For
                End If
                numPartiti += 1
                Dim percorso = Gara.GetPercorso(atleta)
                If percorso Is Nothing Then
                    Continue For
                End If
                ' A code repeated within one course is counted once per occurrence. Example: with
                ' courses 31-32 and 32-33 and athletes on courses 1, 2 and 2, the counts are 31:1,
                ' 32:3 and 33:2, with FIN 3.
                For i = 0 To percorso.NumeroPunti - 1
                    lanterneAll(percorso.SequenzaPunti(i)) += 1
                Next
            Next

            Dim lanternePassate As New List(Of Integer)
            lanternePassate.AddRange(lanterneAll.Keys)
            lanternePassate.Sort()

            linea = 25.6
            ' Code and count occupy x and x+1. Columns advance by 2.5 and wrap at y below 6, as in
            ' StampaLanterne (40 pairs per column).
            For Each codice As Integer In lanternePassate
                .DrawText(colonna, linea, String.Format("{0}", codice), "Fnt6", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                .DrawText(colonna + 1, linea, String.Format("{0}", lanterneAll(codice)), "Fnt5", 8, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                linea -= .5
                If linea < 6 Then
                    colonna += 2.5
                    linea = 25.6
                End If
            Next
            ' FIN is drawn at the position the loop left free, so it follows the last code in the
            ' same grid.
            .DrawText(colonna, linea, "FIN", "Fnt6", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
            .DrawText(colonna + 1, linea, String.Format("{0}", numPartiti), "Fnt5", 8, clsPDFCreator.pdfTextAlign.pdfAlignRight)

            .EndPage()

            PDF.AggiungiFondoPagina(doc)

            .ClosePDFFile()

        End With

        Return True
    End Function

    ''' <summary>
    ''' Lists, in collection order, only athletes whose GPS value is not empty. Each row carries a
    ''' running number, the bib, card fields, name, club, category, GPS value and start time. It
    ''' runs across as many pages as needed.
    ''' </summary>
    Public Function StampaElencoGPS(ByRef StrPercorso As String) As Boolean

        If MyEngine.Instance.Opzioni.StampaUnicode Then Return Prints.STD.StdPdf.Instance.StampaElencoGPS(StrPercorso)

        ' The time is captured once so that every page header shows the same print time.
        Dim tInizioStampa As DateTime = DateTime.Now
        Dim linea As Single

        With Me

            Dim doc As New clsPDFCreator
            With doc
                If Not PDF.InizializzaPDF(doc, StrPercorso, LMP.T("GPS")) Then Return False

                PDF.SetFontsImmagini(doc)

                .BeginPage()
                PDF.AggiungiNumeroPagina(doc)
                PDF.AggiungiIntestazione(doc, "GPS", Gara.DescrizioneGara, Gara.DataGara, tInizioStampa)
                PDF.IntestazioneListaAtletiGPS(doc, linea)

                linea = 25.6

                Dim num = 1

                Dim lista As New List(Of DatiAtleta)
                ' Filtering happens before printing so that the running number counts only printed
                ' athletes.
                For Each a As DatiAtleta In Gara.Atleti.Values
                    If String.IsNullOrEmpty(a.GPS) Then Continue For
                    lista.Add(a)
                Next

                For Each atl As DatiAtleta In lista
                    .DrawText(1, linea, String.Format("{0}", num), "Fnt1", 6, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(1.2, linea, String.Format("{0}", atl.Pettorale), "Fnt1", 9, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

                    Dim offset As Single = 0

                    .DrawText(2, linea, atl.CalleRo.ToString, "Fnt1", 9, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    ' With the second-card option, the second card value is printed and every
                    ' later column moves right by 1.4.
                    If MyEngine.Instance.Opzioni.StampaGrigliaCard2 Then
                        offset = 1.4
                        .DrawText(3.4, linea, atl.CalleRo2.ToString, "Fnt1", 9, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    End If
                    .DrawText(3.5 + offset, linea, PDF.TroncaStringa(doc, Trim(atl.GetNome), "Fnt1", 9, 4.5), "Fnt1", 9, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(8 + offset, linea, PDF.TroncaStringa(doc, Trim(atl.GetNomeSocieta), "Fnt1", 7, 4.9), "Fnt1", 7, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(13 + offset, linea, PDF.TroncaStringa(doc, Trim(atl.Categoria), 2.8), "Fnt1", 9, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(15.8 + offset, linea, atl.GPS, "Fnt1", 9, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(16.8 + offset, linea, Utils.Instance.TsToString(atl.TempoPartenza), "Fnt1", 9, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    num += 1

                    linea -= 0.4

                    ' Rows go from 25.6 down in steps of 0.4, which gives about 60 rows per page.
                    ' Each new page repeats the page number, header and column titles before the
                    ' row position is reset.
                    If linea < 2 Then
                        .EndPage()
                        .BeginPage()
                        PDF.AggiungiNumeroPagina(doc)
                        PDF.AggiungiIntestazione(doc, "GPS", Gara.DescrizioneGara, Gara.DataGara, tInizioStampa)
                        PDF.IntestazioneListaAtletiGPS(doc, linea)
                        linea = 25.6

                    End If

                Next

                .EndPage()

                PDF.AggiungiFondoPagina(doc)

                .ClosePDFFile()

            End With

        End With

        Return True

    End Function

    ''' <summary>
    ''' Prints the athletes in include in the given order, each with bib, name, club code, category,
    ''' course name and the course's point codes. It runs across as many pages as needed, with
    ''' titolo as the header on every page.
    ''' </summary>
    Public Function StampaPercorsiAtleta(ByRef StrPercorso As String, include As List(Of DatiAtleta), Optional titolo As String = "LISTA PERCORSI") As Boolean

        If MyEngine.Instance.Opzioni.StampaUnicode Then Return Prints.STD.StdPdf.Instance.StampaPercorsiAtleta(StrPercorso, include, titolo)

        ' A single timestamp is shared by all page headers.
        Dim tTempo As DateTime = DateTime.Now

        Dim linea As Single

        With Me

            Dim doc As New clsPDFCreator
            ' The wait cursor is shown while the list is drawn and reset to the default after the
            ' file is closed.
            Cursor.Current = Cursors.WaitCursor
            With doc

                If Not PDF.InizializzaPDF(doc, StrPercorso, LMP.T("Lista")) Then Return False

                PDF.SetFontsImmagini(doc)

                .BeginPage()
                PDF.AggiungiNumeroPagina(doc)
                PDF.AggiungiIntestazione(doc, titolo, Gara.DescrizioneGara, Gara.DataGara, tTempo)
                PDF.IntestazioneListaPercorsiAtleta(doc, linea)
                linea = 25.6

                Dim num = 1

                For Each atl In include
                    .DrawText(1.2, linea, String.Format("{0}", atl.Pettorale), "Fnt1", 9, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(1.5, linea, PDF.TroncaStringa(doc, Trim(atl.GetNome), "Fnt1", 8, 4.0), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    ' The club is printed as nation and code, with the code padded to four digits.
                    ' For example, ITA and 12 give ITA-0012.
                    .DrawText(5.5, linea, PDF.TroncaStringa(doc, String.Format("{0}-{1:D4}", atl.NazioneSocieta, atl.CodiceSocieta), "Fnt1", 7, 2.0), "Fnt1", 7, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(6.7, linea, PDF.TroncaStringa(doc, Trim(atl.Categoria), "Fnt1", 7, 1.4), "Fnt1", 7, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(8.2, linea, PDF.TroncaStringa(doc, atl.Percorso, "Fnt1", 8, 2.5), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

                    ' The printed course name comes from atl.Percorso, but the code sequence comes
                    ' from GetPercorso. When that returns Nothing, a not-found text takes the
                    ' place of the codes.
                    Dim percorso = Gara.GetPercorso(atl)

                    If percorso Is Nothing Then
                        .DrawText(10.7, linea, LMP.T("NON TROVATO"), "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    Else
                        Dim res As String = ""
                        For i = 0 To percorso.NumeroPunti - 1
                            ' A dash is added only once res is not empty. Codes 31, 32 and 45
                            ' become 31-32-45 with no leading dash.
                            res = String.Format("{0}{1}{2}", res, IIf(String.IsNullOrEmpty(res), "", "-"), percorso.SequenzaPunti(i))
                        Next
                        .DrawText(10.7, linea, res, "Fnt1", 8, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    End If

                    num += 1
                    linea -= 0.4

                    ' The page break works as in StampaElencoGPS and repeats the same header with
                    ' titolo.
                    If linea < 2 Then
                        .EndPage()
                        .BeginPage()
                        PDF.AggiungiNumeroPagina(doc)
                        PDF.AggiungiIntestazione(doc, titolo, Gara.DescrizioneGara, Gara.DataGara, tTempo)
                        PDF.IntestazioneListaPercorsiAtleta(doc, linea)
                        linea = 25.6
                    End If
                Next

                .EndPage()

                PDF.AggiungiFondoPagina(doc)

                .ClosePDFFile()

                Cursor.Current = Cursors.Default
            End With

        End With

        Return True

    End Function

#End Region

    ''' <summary>
    ''' A private constructor means instances can only be created from code inside ExpPDF itself.
    ''' </summary>
    Private Sub New()
    End Sub

End Class
