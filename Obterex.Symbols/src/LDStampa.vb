' Turns description lists into printed output: a multi-page PDF for batch printing, or a single
' thermal-printer page. Each StampaListe overload first gathers course, category and copy count
' into FileStampa entries, then passes them to the list-based StampaListe, which tiles them on A4
' pages through XLDImage. Thermal printing stores its entry in StampaCorrente before calling
' Print, because the PrintPage handler reads it from there and renders the list with LDImage.
Imports Evnovo.Windows
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Public Class LDStampa

    ''' <summary>
    ''' Prints a course by its own name, as a single entry. UseText is not set here.
    ''' </summary>
    Public Function StampaListe(fl As FileSymbols, percorso As DatiPercorsoLista, copie As Integer, boxSize As Double) As String
        Dim fs As New FileStampa
        fs.Copie = copie
        fs.Points = percorso.GetPoints(fl.Points)
        fs.Categoria = percorso.Name
        fs.Length = percorso.Lenght
        fs.Climb = percorso.Climb
        fs.NewPage = False

        Dim l As New List(Of FileStampa)
        l.Add(fs)

        Return Me.StampaListe(l, fl.ListType, fl.Description, boxSize)
    End Function

    Public Function StampaListe(fl As FileSymbols, categoria As DatiCategoriaLista, copie As Integer, boxSize As Double) As String

        ' A missing course shows a warning dialog and returns Nothing; no PDF is created.
        Dim per As DatiPercorsoLista = fl.GetPercorso(categoria.Course)
        If (per Is Nothing) Then
            MessageBox.Show(String.Format("Manca percorso categoria '{0}'", categoria.Name), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End If

        Dim f As New FileStampa
        f.Copie = copie
        f.Points = per.GetPoints(fl.Points)
        f.Categoria = categoria.Name
        f.Length = per.Lenght
        f.Climb = per.Climb
        f.NewPage = False
        f.UseText = categoria.UseText

        Dim l As New List(Of FileStampa)
        l.Add(f)

        Return Me.StampaListe(l, fl.ListType, fl.Description, boxSize)

    End Function


    ''' <summary>
    ''' Each dictionary entry maps a category name to a copy count, and the enumeration order sets
    ''' the print order. Problems go into logs instead of dialogs.
    ''' </summary>
    Public Function StampaListe(fl As FileSymbols, categorie As Dictionary(Of String, Integer), boxSize As Double, unaCategoriaPerPagina As Boolean, logs As List(Of DatiErrore)) As String

        ' Preparo la lista con tutte le categorie comprese le copie 
        Dim list As New List(Of FileStampa)
        For Each Key In categorie.Keys
            Dim cat As DatiCategoriaLista = fl.GetCategoria(Key)
            ' An unknown category is logged and skipped, and the rest still print.
            If cat Is Nothing Then
                logs.Add(New DatiErrore(TypeErrore.Errore, String.Format("Categoria mancante '{0}'", Key)))
                Continue For
            End If

            Dim per As DatiPercorsoLista = fl.GetPercorso(cat.Course)
            ' A missing course aborts the whole batch: this returns Nothing and no PDF is written.
            If per Is Nothing Then
                logs.Add(New DatiErrore(TypeErrore.Errore, String.Format("Manca percorso categoria '{0}'", cat.Name)))
                Return Nothing
            End If

            Dim fd As New FileStampa
            fd.Copie = categorie(Key)

            ' The copy count is checked only after the course lookup, so a zero-copy category with
            ' no course still aborts.
            If fd.Copie <= 0 Then Continue For

            fd.Points = per.GetPoints(fl.Points)
            fd.Categoria = cat.Name
            fd.Length = per.Lenght
            fd.Climb = per.Climb
            ' NewPage on an entry makes the next entry start a fresh page.
            fd.NewPage = unaCategoriaPerPagina
            fd.UseText = cat.UseText

            list.Add(fd)
        Next
        Return Me.StampaListe(list, fl.ListType, fl.Description, boxSize)

    End Function


    ''' <summary>
    ''' Lays out the lists in centimetres on A4 pages. Copies stack down a column, then move to the
    ''' next column, and a new page starts when the columns are used up. Returns the PDF path, or
    ''' Nothing after showing an error.
    ''' </summary>
    Public Function StampaListe(files As List(Of FileStampa), type As TypeLista, descrizioneGara As String, boxSize As Double) As String

        Dim url As String

        Dim prefix As String = "Stampa"
        Dim estensione As String = "pdf"

        ' Picks the first unused StampaN.pdf in the temporary folder.
        Dim path As String = Me.GetFreeFile(prefix, estensione)


        Try
            Dim docPdf As PdfSharp.Pdf.PdfDocument = New PdfSharp.Pdf.PdfDocument()
            docPdf.Info.Title = "Liste Descrittive"
            docPdf.Info.Author = "Obterex"
            docPdf.Info.Subject = ""
            docPdf.Info.Keywords = ""
            Dim pdfPg As PdfSharp.Pdf.PdfPage = Nothing
            Dim xgrGraph As PdfSharp.Drawing.XGraphics = Nothing
            Dim copieCurrent As Integer = 0

            Dim pX As Double = MARGIN_X
            Dim pY As Double = MARGIN_Y
            Dim newPage As Boolean = True

            ' Each list is eight boxes wide, so the column width is 8 × boxSize cm.
            Dim w As Double = boxSize * 8
            For Each fs In files
                ' newPage starts as True, so the first entry always opens a page.
                If newPage Then
                    pdfPg = docPdf.AddPage()
                    pdfPg.Size = PdfSharp.PageSize.A4
                    xgrGraph = PdfSharp.Drawing.XGraphics.FromPdfPage(pdfPg, PdfSharp.Drawing.XGraphicsUnit.Centimeter)
                    pX = MARGIN_X
                    pY = MARGIN_Y
                    copieCurrent = 0
                End If

                ' calcolo l'altezza della tavola
                Dim h As Double = XLDImage.Instance.GetH(fs.Points, True, fs.Atleta IsNot Nothing, boxSize)

                ' stampo le copie 
                For i As Integer = 1 To fs.Copie

                    ' A copy that would cross the bottom margin moves to the top of the next
                    ' column, MARGIN_LISTE to the right.
                    If pY + h > pdfPg.Height.Centimeter - MARGIN_Y Then
                        copieCurrent += 1
                        pY = MARGIN_Y
                        pX += w + MARGIN_LISTE
                    End If

                    ' Example with boxSize 0.6: w = 4.8 and the columns start at 1, 6.3, 11.6 and
                    ' 16.9. The last would end at 21.7, beyond the 21 cm A4 width, so a new page
                    ' starts instead. copieCurrent limits a page to four columns.
                    If copieCurrent > 3 OrElse pX + w > pdfPg.Width.Centimeter Then
                        pX = MARGIN_X
                        copieCurrent = 0
                        pdfPg = docPdf.AddPage()
                        pdfPg.Size = PdfSharp.PageSize.A4
                        xgrGraph = PdfSharp.Drawing.XGraphics.FromPdfPage(pdfPg, PdfSharp.Drawing.XGraphicsUnit.Centimeter)
                    End If

                    ' The entry's own description and list type, when set, override the race-wide
                    ' ones.
                    Dim desc As String = descrizioneGara
                    Dim tipoLista As TypeLista = type
                    If Not String.IsNullOrEmpty(fs.Description) Then desc = fs.Description
                    If fs.UsaListType Then tipoLista = fs.ListType

                    XLDImage.Instance.AggiungiLista(xgrGraph, boxSize, pX, pY, fs.Points, tipoLista, desc, fs.Categoria, fs.Length, fs.Climb, fs.Atleta, fs.TempoPartenza, fs.UseText)

                    ' The next copy goes below the previous one with a MARGIN_LISTE gap.
                    pY += h + MARGIN_LISTE
                Next
                ' This takes effect for the next entry, so the current entry's NewPage decides
                ' whether the next one opens a page.
                newPage = fs.NewPage
            Next

            docPdf.Save(path)

            url = path

        Catch ex As Exception
            ' Any failure while building or saving is shown to the user, and the method returns
            ' Nothing.
            MsgBoxEx.ShowException(ex.Message, "Errore creazione file.", ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            url = Nothing
        End Try

        Return url

    End Function

#Region " Stampe termiche "

    ''' <summary>
    ''' Prints one list, with optional athlete data, on the chosen printer as a single page.
    ''' </summary>
    Public Sub StampaTermica(fs As FileSymbols, stampante As Printing.PrinterSettings, atleta As DatiAtleta, cat As DatiCategoriaLista, per As DatiPercorsoLista)

        ' Salvo i dati per la stampa
        Dim currentFileStampa As New FileStampa
        currentFileStampa.Atleta = atleta
        currentFileStampa.Categoria = cat.Name
        currentFileStampa.Length = per.Lenght
        currentFileStampa.Climb = per.Climb
        currentFileStampa.Copie = 1
        currentFileStampa.Points = per.GetPoints(fs.Points)
        currentFileStampa.ListType = fs.ListType
        currentFileStampa.Description = fs.Description
        ' This must be set before Print, because OnPrintDescrizione reads the job from this field.
        Me.StampaCorrente = currentFileStampa

        Dim printDocument As Printing.PrintDocument = New Printing.PrintDocument
        AddHandler printDocument.PrintPage, AddressOf OnPrintDescrizione
        printDocument.PrinterSettings = stampante
        ' Print raises PrintPage, which draws through OnPrintDescrizione.
        printDocument.Print()

    End Sub

    ''' <summary>
    ''' Counts up from 1 until a name is free. For example, if Stampa1.pdf and Stampa2.pdf exist, it
    ''' returns Stampa3.pdf.
    ''' </summary>
    Private Function GetFreeFile(ByRef prefix As String, ByRef estensione As String) As String

        Dim path As String
        Dim i As Integer = 1

        Do
            path = IO.Path.Combine(Utils.Instance.GetTempPath, String.Format("{0}{1}.{2}", prefix, i, estensione))
            i = i + 1
        Loop While IO.File.Exists(path)

        Return path

    End Function

    Private Sub OnPrintDescrizione(sender As Object, e As Printing.PrintPageEventArgs)

        Dim x As Integer = 16
        Dim y As Integer = 5
        Dim w As Integer = 48

        ' Millimetre units make the fixed offsets and the 48 mm width below independent of printer
        ' resolution.
        e.Graphics.PageUnit = GraphicsUnit.Millimeter
        Dim bmp As Bitmap
        ' Without an athlete, the category comes from the job. With one, it comes from the
        ' athlete, and the name, club and start-time rows are added.
        If StampaCorrente.Atleta Is Nothing Then
            bmp = LDImage.Instance.CreaImmagine(StampaCorrente.Points, StampaCorrente.ListType, StampaCorrente.Description, StampaCorrente.Categoria, StampaCorrente.Length, StampaCorrente.Climb, False)
        Else
            bmp = LDImage.Instance.CreaImmagine(StampaCorrente.Points, StampaCorrente.ListType, StampaCorrente.Description, StampaCorrente.Atleta.Categoria, StampaCorrente.Length, StampaCorrente.Climb,
                                                True, StampaCorrente.Atleta.NomeCompleto, StampaCorrente.Atleta.SocietaEx, Utils.Instance.TsToString(StampaCorrente.Atleta.TempoPartenza), False)
        End If
        ' The height keeps the bitmap's aspect ratio. For example, 800 × 1200 px gives 48 × 1200 /
        ' 800 = 72 mm.
        Dim h As Single = w * bmp.Height / bmp.Width
        e.Graphics.DrawImage(bmp, x, y, w, h)
        ' The bitmap is needed only for this draw, so it is disposed once the image is on the
        ' page.
        bmp.Dispose()
        Using bordo As New Pen(Color.Black, 0.5)
            e.Graphics.DrawRectangle(bordo, x, y, w, h)
        End Using

        Dim font As Font = New Font("Arial", 7)
        e.Graphics.DrawString("www.listedescrittive.example", font, Brushes.Black, x, h + 5)
        font.Dispose()

        ' Each thermal job prints exactly one page.
        e.HasMorePages = False
    End Sub

#End Region

    Private Sub New()

        ' PDFsharp finds fonts through this resolver.
        Obterex.Prints.PdfFontResolver.Install()
        ' The pen width is 0.03 in the XGraphics unit it is drawn with.
        Me.Pen = New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColors.Black, 0.03)

    End Sub

    Private Pen As PdfSharp.Drawing.XPen
    Private StampaCorrente As FileStampa = Nothing

    Public Shared Instance As LDStampa = New LDStampa

    ''' <summary>
    ''' These are in centimetres, matching the Centimeter unit of the PDF graphics.
    ''' </summary>
    Private MARGIN_X As Single = 1
    Private MARGIN_Y As Single = 1
    Private MARGIN_LISTE As Single = 0.5

End Class
