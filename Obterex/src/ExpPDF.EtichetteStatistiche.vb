' Builds PDF label sheets, athlete cards and category statistics for the current race through
' clsPDFCreator. Most public routines hand the whole job to Prints.STD.StdPdf when the engine's
' StampaUnicode option is on. Otherwise each follows the same order: InizializzaPDF, load fonts or
' images, then BeginPage, draw and EndPage cycles driven by a running X or Y position, and finally
' ClosePDFFile. QR codes are written as BMP files in a temporary folder and registered with the
' PDF before any page is begun. The statistics routines share page-number and header calls and
' pass a single print date taken at the start of the run.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Helpers

Partial Public Class ExpPDF

#Region " Costanti "

#End Region

#Region " Dichiarazioni "

#End Region

#Region " Pubblici "

    ''' <summary>
    ''' Esporta le etichette.
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso alla directory di export.</param>
    ''' <param name="tipo">Tipo di etichette da stampare.</param>
    ''' <param name="modalita">Modalità.</param>
    ''' <param name="societa">Società di cui stampare le etichette.</param>
    ''' <param name="IntPettoraleMin">Pettorale minimo. Questo argomento deve essere dichiarato come Object a causa di overload parzialmente ambiguo.</param>
    ''' <param name="IntPettoraleMax">Pettorale massimo.</param>
    ''' <param name="foglio">Foglio di etichette.</param>
    Public Function StampaEtichette(ByVal StrPercorsoFilePdf As String,
                                    ByVal tipo As TipoEtichetta,
                                    ByVal modalita As TipoModalitaEtichetta,
                                    Optional ByVal societa As DatiSocieta = Nothing,
                                    Optional ByVal IntPettoraleMin As Object = Nothing, Optional ByVal IntPettoraleMax As Short = 0, Optional ByVal foglio As FoglioEtichette = Nothing,
                                    Optional ByVal stampaPercorso As Boolean = False,
                                    Optional ByVal categoria As DatiCategoria = Nothing,
                                    Optional ByVal stampaQR As Boolean = False) _
    As Boolean

        ' Override unicode
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            ' The Unicode path takes its own sheet type, so the sheet is converted with ToCS only
            ' when one was given; otherwise Nothing is passed on.
            Dim foglio2 As Obterex.Prints.STD.FoglioEtichette = Nothing
            If Not foglio Is Nothing Then
                foglio2 = foglio.ToCS
            End If

            ' Every argument except the sheet is forwarded as received. Its result becomes this
            ' function's result, and the classic code below is skipped.
            Return Prints.STD.StdPdf.Instance.StampaEtichette(StrPercorsoFilePdf,
                                                              tipo,
                                                              modalita,
                                                              societa,
                                                              IntPettoraleMin,
                                                              IntPettoraleMax,
                                                              foglio2,
                                                              stampaPercorso,
                                                              categoria,
                                                              stampaQR)
        End If

        ' Stampa classica
        Dim clPDF As New clsPDFCreator
        ' Decides, for each athlete, whether it joins listAtleti; each mode handled below sets it
        ' anew for the current athlete.
        Dim blnStampa As Boolean
        Dim intCol As Integer
        Dim intRow As Integer
        Dim atleta As DatiAtleta
        Dim intY As Integer
        Dim listAtleti As List(Of DatiAtleta)

        ' If the PDF cannot be set up, the function returns False before any font or image is
        ' loaded.
        If Not InizializzaPDF(clPDF, StrPercorsoFilePdf, "Etichette") Then Return False

        With clPDF
            ' Fonts are registered under the names fntVerdana (Arial face) and fntBarcode, so
            ' drawing calls refer to those names rather than to the face names.
            .LoadFont("fntVerdana", "Arial", clsPDFCreator.pdfFontStyle.pdfNormal)
            .LoadFont("fntBarcode", "BARCODE", clsPDFCreator.pdfFontStyle.pdfNormal)
            ' The card background is loaded only for the Cartellino type, and only when the
            ' project has an image set.
            If tipo = TipoEtichetta.Cartellino AndAlso Not MyEngine.Instance.Progetto.ImmagineCartellino Is Nothing Then
                .LoadImgFromBMPFile("ImgCartellino", MyEngine.Instance.Progetto.ImmagineCartellino)
            End If

            ' Prepara gli atleti da stampare
            listAtleti = New List(Of DatiAtleta)
            ' Athletes are taken in the order of Gara.Atleti.Values, which is also the order in
            ' which the labels are laid out.
            For Each atleta In Me.Gara.Atleti.Values
                Select Case modalita
                    Case TipoModalitaEtichetta.Tutte
                        blnStampa = True

                    ' Societa mode needs societa: an athlete matches only when both its club code
                    ' and its nation equal those of the given club.
                    Case TipoModalitaEtichetta.Societa
                        If atleta.CodiceSocieta = societa.Codice AndAlso
                           atleta.NazioneSocieta = societa.Nazione Then blnStampa = True Else blnStampa = False

                    ' Pettorali mode keeps bibs in the closed range IntPettoraleMin to
                    ' IntPettoraleMax; with 10 and 20, bibs 10 and 20 are both kept.
                    ' IntPettoraleMin is an Object, so this comparison is late-bound.
                    Case TipoModalitaEtichetta.Pettorali
                        If atleta.Pettorale >= IntPettoraleMin AndAlso atleta.Pettorale <= IntPettoraleMax Then blnStampa = True Else blnStampa = False

                    ' Categoria mode needs categoria and compares the athlete's category text with
                    ' its Nome.
                    Case TipoModalitaEtichetta.Categoria
                        If atleta.Categoria = categoria.Nome Then blnStampa = True Else blnStampa = False
                End Select
                If blnStampa Then listAtleti.Add(atleta)
            Next

            ' QR images are loaded once, only for the filtered athletes, before the first page is
            ' begun.
            If stampaQR Then
                CaricaImmaginiQR(clPDF, listAtleti)
            End If

            ' Stampa le etichette
            .BeginPage()
            ' intCol and intRow track the grid cell for small and large labels, and intY tracks
            ' the slot for cards; each restarts at 0 on a new page.
            intCol = 0
            intRow = 0
            intY = 0
            ' One page is begun before the loop and closed after it, so a page is begun and ended
            ' even when no athlete was selected.
            For Each atleta In listAtleti
                If tipo = TipoEtichetta.Piccola Then
                    ' X = IntMargineLAT + intCol × (IntSpazioORI + IntLarghezza) and Y =
                    ' IntMargineSUP + intRow × (IntSpazioVER + IntAltezza). For example, a margin
                    ' of 5, a gap of 2 and a width of 70 put column 2 at 5 + 4 + 140 = 149. The
                    ' argument after Y is a tenth of the label width.
                    EtichettaPiccola(clPDF, atleta, CSng(foglio.IntMargineLAT + (foglio.IntSpazioORI * intCol) + (foglio.IntLarghezza * intCol)), CSng(foglio.IntMargineSUP + (foglio.IntSpazioVER * intRow) + (foglio.IntAltezza * intRow)), foglio.IntLarghezza / 10, True, stampaPercorso)
                End If

                If tipo = TipoEtichetta.Grande Then
                    ' Large labels use the same grid position as small ones; only the drawing
                    ' routine and its arguments differ.
                    EtichettaGrande(clPDF, atleta, CSng(foglio.IntMargineLAT + (foglio.IntSpazioORI * intCol) + (foglio.IntLarghezza * intCol)), CSng(foglio.IntMargineSUP + (foglio.IntSpazioVER * intRow) + (foglio.IntAltezza * intRow)), foglio.IntLarghezza / 10, stampaPercorso)
                End If

                ' Labels fill a row left to right, then move down a row. After IntNumeroORI ×
                ' IntNumeroVER labels the page is closed and, unless that was the last label, a
                ' new one begun, so foglio must be set for these two types.
                Select Case tipo
                    Case TipoEtichetta.Piccola, TipoEtichetta.Grande
                        intCol += 1
                        If intCol = foglio.IntNumeroORI Then
                            intCol = 0
                            intRow += 1
                            ' The reference check against the list's last athlete keeps a full
                            ' final page from being followed by an empty one.
                            If intRow = foglio.IntNumeroVER AndAlso atleta IsNot listAtleti(listAtleti.Count - 1) Then
                                intRow = 0
                                .EndPage()
                                .BeginPage()
                            End If
                        End If

                    Case TipoEtichetta.Cartellino
                        ' Cards are stacked three to a page at a fixed X of 10 and Y = 10 + 89 ×
                        ' intY, which gives 10, 99 and 188.
                        Cartellino(clPDF, atleta, 10, CShort(10 + (89 * intY)), stampaQR)
                        intY += 1
                        ' As with the grid, a new page is started after the third card only when
                        ' more athletes follow.
                        If intY = 3 AndAlso atleta IsNot listAtleti(listAtleti.Count - 1) Then
                            intY = 0
                            .EndPage()
                            .BeginPage()
                        End If
                End Select
            Next
            ' Closes the page still open after the loop, whatever the label type.
            .EndPage()

            .ClosePDFFile()
        End With

        Return True
    End Function

    ''' <summary>
    ''' Prints cards for the given athletes in list order, three per page, without the filtering or
    ''' the Unicode hand-off of StampaEtichette.
    ''' </summary>
    Public Function StampaCartellino(ByVal StrPercorsoFilePdf As String, ByVal atleti As List(Of DatiAtleta), Optional ByVal qr As Boolean = False) As Boolean

        Dim clPDF As New clsPDFCreator
        Dim atleta As DatiAtleta
        Dim intY As Integer = 0

        If Not InizializzaPDF(clPDF, StrPercorsoFilePdf, "Etichette") Then Return False

        With clPDF
            .LoadFont("fntVerdana", "Arial", clsPDFCreator.pdfFontStyle.pdfNormal)
            .LoadFont("fntBarcode", "BARCODE", clsPDFCreator.pdfFontStyle.pdfNormal)
            ' Unlike StampaEtichette, this loads the card background without first checking that
            ' the project has one.
            .LoadImgFromBMPFile("ImgCartellino", MyEngine.Instance.Progetto.ImmagineCartellino)
            If qr Then
                CaricaImmaginiQR(clPDF, atleti)
            End If

            .BeginPage()
            For Each atleta In atleti
                ' Cards here are 90 apart vertically, which gives Y = 10, 100 and 190.
                Cartellino(clPDF, atleta, 10, CShort(10 + (90 * intY)), qr)
                intY += 1
                ' IndexOf finds the athlete's position in the list, and the page is renewed only
                ' when a later athlete remains, so no empty page ends the file.
                If intY = 3 AndAlso atleti.IndexOf(atleta) < atleti.Count - 1 Then
                    intY = 0
                    .EndPage()
                    .BeginPage()
                End If
            Next
            .EndPage()

            .ClosePDFFile()
        End With

        Return True
    End Function

    ''' <summary>
    ''' Writes one QR image per athlete, encoding the bib number as text, into a temporary folder,
    ''' and loads each into the PDF under the name QR followed by the bib.
    ''' </summary>
    Private Sub CaricaImmaginiQR(clPDF As clsPDFCreator, atleti As List(Of DatiAtleta))

        ' The folder path comes from GetTempPathGuid. A failure creating the folder is ignored,
        ' and the later save into it then fails for each athlete inside the Try below.
        Dim tempFolder As String = Utils.Instance.GetTempPathGuid
        Try
            IO.Directory.CreateDirectory(tempFolder)
        Catch ex As Exception
        End Try

        Dim bmp As Bitmap
        Dim imgQr As Image
        For Each atleta In atleti
            ' GetImage is called outside the Try, so an exception there ends the whole method
            ' rather than just this athlete's image.
            imgQr = Gma.QrCodeNet.Utils.Instance.GetImage(atleta.Pettorale.ToString)
            Try
                ' Files are named by bib alone, so two athletes sharing a bib share one file path
                ' and one image name.
                Dim imgPath As String = IO.Path.Combine(tempFolder, atleta.Pettorale.ToString & ".bmp")
                ' The QR image is redrawn at its own size onto a new 24-bit RGB bitmap, and that
                ' copy is what gets saved as BMP and loaded.
                bmp = New Bitmap(imgQr.Width, imgQr.Height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
                Using graph = Graphics.FromImage(bmp)
                    graph.DrawImage(imgQr, 0, 0, bmp.Width, bmp.Height)
                End Using
                bmp.Save(imgPath, System.Drawing.Imaging.ImageFormat.Bmp)
                ' The name built here, QR plus the bib, is the key under which the image is
                ' registered with the PDF.
                clPDF.LoadImgFromBMPFile(String.Format("QR{0}", atleta.Pettorale), imgPath)
            Catch ex As Exception
            Finally
                ' Both images are disposed whether or not the save succeeded. bmp is reset, so a
                ' failure before the next athlete's bitmap is created does not dispose this one a
                ' second time.
                If bmp IsNot Nothing Then bmp.Dispose()
                bmp = Nothing
                If imgQr IsNot Nothing Then imgQr.Dispose()
            End Try
        Next

    End Sub

    ''' <summary>
    ''' Esporta le statistiche.
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso alla directory di export.</param>
    Public Function StampaStatistiche(ByVal StrPercorsoFilePdf As String) As Boolean

        ' Override unicode
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return Prints.STD.StdPdf.Instance.StampaStatistiche(StrPercorsoFilePdf)

        ' Stampa classica
        Dim clPDF As New clsPDFCreator
        ' One timestamp is taken for the whole run, so every header call receives the same print
        ' date.
        Dim DatiStampa As Date = Date.Now
        ' True means no page is open, so the next category row must first begin a page with its
        ' headings.
        Dim blnNuovaPagina As Boolean = True
        Dim sngY As Single = 25.6

        ' Shows the wait cursor while the PDF is built.
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With clPDF
            ' Returns False without drawing anything if the PDF cannot be set up.
            If Not InizializzaPDF(clPDF, StrPercorsoFilePdf, LMP.T("Statistiche")) Then Return False

            ' Carica i fonts
            SetFontsImmagini(clPDF)
            ' Adds an italic Arial font under the name Fnt7, alongside the fonts set by
            ' SetFontsImmagini.
            .LoadFont("Fnt7", "Arial", clsPDFCreator.pdfFontStyle.pdfItalic)

            ' Categorie
            For Each categoria As DatiCategoria In Gara.Categorie.Values
                ' Nuova pagina
                If blnNuovaPagina Then
                    ' Each new page gets its number, the STATISTICHE header and a row of column
                    ' headings at Y 25.1; rows then start 0.7 lower, at 24.4.
                    .BeginPage()
                    AggiungiNumeroPagina(clPDF)
                    AggiungiIntestazione(clPDF, LMP.T("STATISTICHE"), Gara, DatiStampa)
                    sngY = 25.1
                    blnNuovaPagina = False
                    .DrawText(2, sngY, LMP.T("Categoria"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(4.9, sngY, LMP.T("Atleti"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(6.3, sngY, LMP.T("Liberi"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(8.1, sngY, LMP.T("IP"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(9.2, sngY, LMP.T("CL"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(10.3, sngY, LMP.T("FT"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(11.4, sngY, LMP.T("PE"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(12.5, sngY, LMP.T("PM"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(13.6, sngY, LMP.T("RI"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(14.7, sngY, LMP.T("SQ"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(15.8, sngY, LMP.T("DI"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(16.9, sngY, LMP.T("GA"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(18.0, sngY, LMP.T("NP"), "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    sngY -= 0.7
                End If

                ' Categoria
                StampaStatisticheCat(clPDF, categoria, sngY)
                ' Apart from whatever StampaStatisticheCat does with sngY, the loop steps down 0.5
                ' per category.
                sngY -= 0.5

                ' Controlla che ci sia spazio per continuare
                If sngY < 2.5 Then
                    ' A page is closed once Y falls below 2.5, and the next category then opens a
                    ' fresh page with headings. With only the 0.5 step, 44 categories fit on a
                    ' page: 24.4 − 0.5 × 44 = 2.4.
                    .EndPage()
                    blnNuovaPagina = True
                End If
            Next

            ' If the last category closed the page, the total gets a new page with a number and
            ' header but without column headings.
            If blnNuovaPagina Then
                .BeginPage()
                AggiungiNumeroPagina(clPDF)
                AggiungiIntestazione(clPDF, LMP.T("STATISTICHE"), Gara, DatiStampa)
                sngY = 25.1
                blnNuovaPagina = False
            End If
            ' Leaves an extra half unit of space above the total row, which is drawn by passing
            ' Nothing as the category.
            sngY -= 0.5

            ' Totale
            StampaStatisticheCat(clPDF, Nothing, sngY)

            ' Finalizza
            If Not blnNuovaPagina Then .EndPage()
            ' Called once, after the last page is closed and before the file is written.
            AggiungiFondoPagina(clPDF)
            .ClosePDFFile()
        End With

        Return True
    End Function

    ''' <summary>
    ''' Prints category statistics first for athletes and then for free places, as blocks laid side
    ''' by side in columns that wrap onto a new page.
    ''' </summary>
    Public Function StampaStatistichePercorsi(ByVal StrPercorsoFilePdf As String) As Boolean

        ' Override unicode
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Prints.STD.StdPdf.Instance.StampaStatistichePercorsi(StrPercorsoFilePdf)
        End If

        ' Stampa classica
        Dim clPDF As New clsPDFCreator
        Dim DatiStampa As Date = Date.Now
        Dim blnNuovaPagina As Boolean = True
        Dim blnNuovaColonna As Boolean = True
        Dim sngY As Single = 25.6
        ' sngX is the left offset of the current column block; each block moves it on by
        ' STAT_COL_WIDTH.
        Dim sngX As Integer = 0

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With clPDF
            If Not InizializzaPDF(clPDF, StrPercorsoFilePdf, LMP.T("Statistiche")) Then Return False

            ' Carica i fonts
            SetFontsImmagini(clPDF)
            .LoadFont("Fnt7", "Arial", clsPDFCreator.pdfFontStyle.pdfItalic)

            Dim statAtleti, statVacanti As Dictionary(Of String, StatCategoria)
            statAtleti = Nothing
            statVacanti = Nothing
            ' StatisticheCategorie fills both dictionaries through its arguments: the first is
            ' printed as the athlete block and the second as the free-place block.
            Gara.StatisticheCategorie(statAtleti, statVacanti)

            ' Atleti
            If Gara.MultiPercorso Then
                ' Multi-course races use the relay-category layout for the athlete block.
                ' Otherwise the overload is used with False as its second argument, and the
                ' free-place block later passes True.
                StampaStatisticheCategoriaStaffetta(clPDF, blnNuovaPagina, statAtleti, DatiStampa, sngX)
            Else
                StampaStatistichePercorsi(clPDF, False, blnNuovaPagina, statAtleti, DatiStampa, sngX)
            End If
            ' Read after the call: if a page is still open, the free-place block starts one column
            ' to the right. When that column would start at 20.4 or beyond, the page is closed and
            ' the block begins a new page at X 0.
            If Not blnNuovaPagina Then
                sngX += STAT_COL_WIDTH
                If sngX >= 20.400002F Then
                    sngX = 0
                    .EndPage()
                    blnNuovaPagina = True
                End If
            End If
            blnNuovaColonna = True

            ' Liberi
            StampaStatistichePercorsi(clPDF, True, blnNuovaPagina, statVacanti, DatiStampa, sngX)
            ' Closes the last page only when one is still open.
            If Not blnNuovaPagina Then .EndPage()

            ' Finalizza
            AggiungiFondoPagina(clPDF)
            .ClosePDFFile()
        End With

        Return True
    End Function

    ''' <summary>
    ''' Esporta le statistiche delle staffette.
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso alla directory di export.</param>
    Public Function StampaStatisticheStaffette(ByVal StrPercorsoFilePdf As String) As Boolean

        ' Override unicode
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            Return Prints.STD.StdPdf.Instance.StampaStatisticheStaffette(StrPercorsoFilePdf)
        End If

        ' Stampa classica
        Dim clPDF As New clsPDFCreator
        Dim DatiStampa As Date = Date.Now
        Dim blnNuovaPagina As Boolean = True
        Dim sngY As Single = 25.6
        ' intQta counts the relays in the current category, and intTot sums them over all
        ' categories for the total row.
        Dim intQta As Integer
        Dim intTot As Integer

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        With clPDF
            If Not InizializzaPDF(clPDF, StrPercorsoFilePdf, LMP.T("Statistiche Staffette")) Then Return False

            ' Carica i fonts
            SetFontsImmagini(clPDF)
            .LoadFont("Fnt7", "Arial", clsPDFCreator.pdfFontStyle.pdfItalic)

            intTot = 0
            ' Categorie
            For Each categoria As DatiCategoria In Gara.Categorie.Values
                ' Nuova pagina
                If blnNuovaPagina Then
                    .BeginPage()
                    AggiungiNumeroPagina(clPDF)
                    AggiungiIntestazione(clPDF, LMP.T("STATISTICHE"), Gara, DatiStampa)
                    sngY = 25.1
                    blnNuovaPagina = False
                    ' Headings use size 12 and two columns at X 2 and 6, the same positions as the
                    ' rows beneath them.
                    .DrawText(2, sngY, LMP.T("Categoria"), "Fnt2", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    .DrawText(6, sngY, LMP.T("Staffette"), "Fnt2", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                    sngY -= 0.7
                End If

                ' Categoria
                intQta = 0
                ' The collection is walked only to count its items; nothing from each relay is
                ' drawn.
                For Each Staffetta As DatiStaffetta In Gara.GetStaffetteCategoria(categoria)
                    intQta += 1
                Next
                intTot += intQta
                .DrawText(2, sngY, categoria.Nome, "Fnt2", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                .DrawText(6, sngY, intQta.ToString, "Fnt2", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
                sngY -= 0.5

                ' Controlla che ci sia spazio per continuare
                If sngY < 0.5 Then
                    ' Pages break once Y falls below 0.5. Rows start at 24.4 and step down 0.5, so
                    ' 48 categories fit on a page (24.4 − 24 = 0.4).
                    .EndPage()
                    blnNuovaPagina = True
                End If
            Next

            ' The total row goes 0.7 below the last category; if the last category closed the
            ' page, a new page is begun first.
            If blnNuovaPagina Then
                .BeginPage()
                AggiungiNumeroPagina(clPDF)
                AggiungiIntestazione(clPDF, LMP.T("STATISTICHE"), Gara, DatiStampa)
                sngY = 25.1
                blnNuovaPagina = False
            End If
            sngY -= 0.7
            .DrawText(2, sngY, LMP.T("Totale"), "Fnt2", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft)
            .DrawText(6, sngY, intTot.ToString, "Fnt2", 12, clsPDFCreator.pdfTextAlign.pdfAlignLeft)

            ' Finalizza
            If Not blnNuovaPagina Then .EndPage()
            AggiungiFondoPagina(clPDF)
            .ClosePDFFile()
        End With

        Return True
    End Function

    ''' <summary>
    ''' Esporta le statistiche.
    ''' </summary>
    ''' <param name="StrPercorsoFilePdf">Percorso alla directory di export.</param>
    Public Function StampaStatisticheCategorieMD(ByVal StrPercorsoFilePdf As String) As Boolean

        ' Override unicode
        If MyEngine.Instance.Opzioni.StampaUnicode Then Return Prints.STD.StdPdf.Instance.StampaStatisticheCategorieMD(StrPercorsoFilePdf)

        ' Stampa classica
        Dim clPDF As New clsPDFCreator
        Dim DatiStampa As Date = Date.Now
        Dim blnNuovaPagina As Boolean = True
        Dim sngY As Single = 25.6
        ' Holds one dictionary per race, keyed by category name, filled through its argument by
        ' GaraMain.StatisticheCategorie.
        Dim dicStatAtleti As List(Of Dictionary(Of String, StatCategoria))
        ' Per-category figures from GetStatisticheCategorieMain, printed under the Totale columns.
        Dim dicStatVacanti As Dictionary(Of String, StatCategoria)
        ' Holds one running total per race, at the same index as the race; the StatCategoria
        ' objects are created with an empty name and used only to accumulate.
        Dim listAtleti As List(Of StatCategoria)
        ' Running total of the Totale columns over all categories.
        Dim statCatVacanti As StatCategoria
        Dim intAtleti As Integer
        Dim intVacanti As Integer

        With clPDF
            If Not InizializzaPDF(clPDF, StrPercorsoFilePdf, LMP.T("Statistiche")) Then Return False

            ' Carica i fonts
            SetFontsImmagini(clPDF)
            .LoadFont("Fnt7", "Arial", clsPDFCreator.pdfFontStyle.pdfItalic)

            dicStatAtleti = Nothing
            ' dicStatAtleti must hold at least as many dictionaries as the project has races,
            ' because it is indexed up to Gare.Count − 1.
            GaraMain.StatisticheCategorie(dicStatAtleti)
            dicStatVacanti = GaraMain.GetStatisticheCategorieMain
            listAtleti = New List(Of StatCategoria)
            For i As Integer = 0 To MyEngine.Instance.Progetto.Gare.Count - 1
                listAtleti.Add(New StatCategoria(""))
            Next
            statCatVacanti = New StatCategoria("")

            ' Categories come from GaraMain, so rows follow its category order; each name is then
            ' looked up in every race's dictionary.
            For Each categoria As DatiCategoria In DirectCast(GaraMain, DatiGara).Categorie.Values
                ' Nuova pagina
                If blnNuovaPagina Then
                    StampaStatisticheCategorieMDHeader(clPDF, sngY, DatiStampa)
                    blnNuovaPagina = False
                End If

                ' Categoria
                .DrawText(1, sngY, categoria.Nome, "Fnt1", 10)
                ' Race i has its athlete and free-place figures right-aligned at X 4 + 2.5i and 5
                ' + 2.5i; for the third race (i = 2) that is 9 and 10. A category absent from a
                ' race leaves those cells blank and adds nothing to that race's total.
                For intIndex As Integer = 0 To MyEngine.Instance.Progetto.Gare.Count - 1
                    Dim statCat As StatCategoria = Nothing
                    If dicStatAtleti.Item(intIndex).TryGetValue(categoria.Nome, statCat) Then
                        .DrawText(4 + intIndex * 2.5, sngY, statCat.Atleti, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                        .DrawText(5 + intIndex * 2.5, sngY, statCat.Vacanti, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                        listAtleti.Item(intIndex).Atleti += statCat.Atleti
                        listAtleti.Item(intIndex).Vacanti += statCat.Vacanti
                    End If
                Next
                Dim statCatVac As StatCategoria = Nothing
                ' Main figures go in the Totale columns at X 18.5 and 19.5 and are added to
                ' statCatVacanti.
                If dicStatVacanti.TryGetValue(categoria.Nome, statCatVac) Then
                    .DrawText(18.5, sngY, statCatVac.Atleti, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    .DrawText(19.5, sngY, statCatVac.Vacanti, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                    statCatVacanti.Atleti += statCatVac.Atleti
                    statCatVacanti.Vacanti += statCatVac.Vacanti
                End If

                sngY -= 0.5

                ' Controlla che ci sia spazio per continuare
                If sngY < 3.5 Then
                    ' Pages break once Y falls below 3.5; the header routine then resets Y for the
                    ' next page.
                    .EndPage()
                    blnNuovaPagina = True
                End If
            Next

            If blnNuovaPagina Then
                StampaStatisticheCategorieMDHeader(clPDF, sngY, DatiStampa)
                blnNuovaPagina = False
            End If
            ' The total row sits only 0.2 below the last category row.
            sngY -= 0.2

            .DrawText(1, sngY, LMP.T("Totale"), "Fnt2", 10)
            intAtleti = 0
            intVacanti = 0
            ' Each race's accumulated totals are printed under its columns and also summed into
            ' intAtleti and intVacanti.
            For i As Integer = 0 To MyEngine.Instance.Progetto.Gare.Count - 1
                .DrawText(4 + i * 2.5, sngY, listAtleti.Item(i).Atleti, "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                .DrawText(5 + i * 2.5, sngY, listAtleti.Item(i).Vacanti, "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                intAtleti += listAtleti.Item(i).Atleti
                intVacanti += listAtleti.Item(i).Vacanti
            Next
            .DrawText(18.5, sngY, statCatVacanti.Atleti, "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
            .DrawText(19.5, sngY, statCatVacanti.Vacanti, "Fnt2", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)

            ' The Somma row, in smaller type and 0.3 lower, gives the sum over all races, placed
            ' in the first race's columns at X 4 and 5.
            sngY -= 0.3
            .DrawText(1, sngY, LMP.T("Somma"), "Fnt2", 7)
            .DrawText(4, sngY, intAtleti, "Fnt2", 7, clsPDFCreator.pdfTextAlign.pdfAlignRight)
            .DrawText(5, sngY, intVacanti, "Fnt2", 7, clsPDFCreator.pdfTextAlign.pdfAlignRight)
            sngY -= 0.7

            ' Finalizza
            If Not blnNuovaPagina Then .EndPage()
            AggiungiFondoPagina(clPDF)
            .ClosePDFFile()
        End With

        Return True
    End Function

    ''' <summary>
    ''' Begins a page for the multi-race table and draws its two-level heading; the caller's sngY is
    ''' overwritten, not read.
    ''' </summary>
    Public Sub StampaStatisticheCategorieMDHeader(clPDF As clsPDFCreator, ByRef sngY As Single, ByRef dataStampa As Date)

        With clPDF
            .BeginPage()
            AggiungiNumeroPagina(clPDF)
            AggiungiIntestazione(clPDF, LMP.T("STATISTICHE CATEGORIE"), Gara, dataStampa)
            ' Y always restarts at 25.6, so the first row falls at 25.0 after the 0.6 step below.
            sngY = 25.6
            .DrawText(1, sngY, LMP.T("Categoria"), "Fnt2", 8)
            For i As Integer = 0 To MyEngine.Instance.Progetto.Gare.Count - 1
                ' Race titles go 0.4 above the Atleti and Liberi labels, at X 3.3 + 2.5i, and are
                ' numbered from 1, so index 0 shows as race 1.
                .DrawText(3.3 + i * 2.5, sngY + 0.4, LMP.T("Gara {0}", i + 1), "Fnt2", 8)
                .DrawText(3.3 + i * 2.5, sngY, LMP.T("Atleti"), "Fnt2", 6)
                .DrawText(4.5 + i * 2.5, sngY, LMP.T("Liberi"), "Fnt2", 6)
            Next
            ' The Totale heading and its two labels sit at fixed X positions, to the left of the
            ' right-aligned figures at 18.5 and 19.5.
            .DrawText(17.8, sngY + 0.4, LMP.T("Totale"), "Fnt2", 8)
            .DrawText(17.8, sngY, LMP.T("Atleti"), "Fnt2", 6)
            .DrawText(18.8, sngY, LMP.T("Liberi"), "Fnt2", 6)
            sngY -= 0.6
        End With
    End Sub

#End Region

End Class
