' Draws a control-description sheet into a PDFsharp XGraphics as a grid eight cells wide, with up
' to three header rows on top and one row per point below. The single shared instance keeps the
' pens, the cell size, the fonts and an image cache. Each call to the main AggiungiLista first
' resets the cell size and rebuilds the fonts, which every helper then reads from fields, so
' overlapping calls would overwrite each other's values. Point rows are drawn first, each
' advancing the y position, control number and group counter passed by reference. The header,
' outer frame and web address follow.
Imports System
Imports System.Collections.Generic
Imports Obterex.Engine.Dati

Public Class XLDImage

    ''' <summary>
    ''' Every font built in InizializzaFonts uses this family with Unicode encoding.
    ''' </summary>
    Private Const FONT As String = "Arial Unicode MS"
    ''' <summary>
    ''' Pen1 draws the thin borders of single cells. Pen2 draws the outer frame, the header boxes,
    ''' the group separators and the column divisions at 0, 3, 6 and 8 cells.
    ''' </summary>
    Private Pen1 As PdfSharp.Drawing.XPen = New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColors.Black, 0.015)
    Private Pen2 As PdfSharp.Drawing.XPen = New PdfSharp.Drawing.XPen(PdfSharp.Drawing.XColors.Black, 0.03)
    ''' <summary>
    ''' The fonts are created only by InizializzaFonts, so they stay Nothing until the main
    ''' AggiungiLista has run once.
    ''' </summary>
    Private Font1 As PdfSharp.Drawing.XFont
    Private Font1B As PdfSharp.Drawing.XFont
    Private Font2 As PdfSharp.Drawing.XFont
    Private Font3 As PdfSharp.Drawing.XFont
    Private FontBox1 As PdfSharp.Drawing.XFont
    Private FontBox2 As PdfSharp.Drawing.XFont
    Private FontNumberA As PdfSharp.Drawing.XFont
    Private FontNumberAS As PdfSharp.Drawing.XFont
    Private FontNumberB As PdfSharp.Drawing.XFont
    Private FontFinish As PdfSharp.Drawing.XFont
    ''' <summary>
    ''' Side of one square cell in the units of gfx. The 0.6 default is also the reference size
    ''' behind the font factors, and each AggiungiLista call overwrites it.
    ''' </summary>
    Private Pixel_Box As Double = 0.6
    Private FontHttp As PdfSharp.Drawing.XFont

    ''' <summary>
    ''' The constructor is private, so this field is the only instance and its fonts, cell size and
    ''' image cache are shared by every caller.
    ''' </summary>
    Public Shared Instance As XLDImage = New XLDImage()
    ''' <summary>
    ''' Maps an image id to the XImage loaded from resources. Entries are added on first use and
    ''' never removed, so each picture is converted once for the life of the instance.
    ''' </summary>
    Private Images As Dictionary(Of Integer, PdfSharp.Drawing.XImage) = New Dictionary(Of Integer, PdfSharp.Drawing.XImage)()

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Looks up the category's course, keeps only that course's points from the file's full list,
    ''' and then draws them in graphic mode. No athlete is passed, so no name row is drawn.
    ''' </summary>
    Public Sub AggiungiLista(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal fl As FileSymbols, ByVal cat As DatiCategoriaLista, ByVal boxSize As Double, ByVal x As Double, ByVal y As Double)
        Dim percorso As DatiPercorsoLista = fl.GetPercorso(cat.Course)
        If percorso Is Nothing Then
            Throw New Exception("Percorso mancante")
        End If
        Dim punti As List(Of DatiPunto) = percorso.GetPoints(fl.Points)
        AggiungiLista(gfx, boxSize, x, y, punti, fl.ListType, fl.Description, cat.Name, percorso.Lenght, percorso.Climb)
    End Sub

    Public Sub AggiungiLista(ByVal gfx As PdfSharp.Drawing.XGraphics,
                             ByVal boxSize As Double,
                             ByVal x0 As Double,
                             ByVal y0 As Double,
                             ByVal list As List(Of DatiPunto),
                             ByVal type As Engine.Enums.TypeLista,
                             ByVal descrizioneGara As String,
                             ByVal categoria As String,
                             ByVal lunghezza As String,
                             ByVal dislivello As String,
                             Optional ByVal atleta As DatiAtleta = Nothing,
                             Optional ByVal tempoPartenza As String = Nothing,
                             Optional ByVal testuale As Boolean = False)
        ' This must come first, because the header and every row helper size their cells and text
        ' from Pixel_Box and the fonts.
        Me.Pixel_Box = boxSize
        Me.InizializzaFonts(boxSize)

        ' The name row shows "bib - full name" with the club below it. An explicit tempoPartenza
        ' overrides the athlete's own start time, which is used only when the argument is null or
        ' empty.
        Dim usaNome As Boolean = atleta IsNot Nothing
        Dim usaIntestazione As Boolean = Not String.IsNullOrEmpty(descrizioneGara)
        Dim nome As String = ""
        Dim societa As String = ""
        Dim tempo As String = ""
        If usaNome Then
            nome = String.Format("{0} - {1}", atleta.Pettorale, atleta.NomeCompleto)
            societa = atleta.SocietaEx
            If String.IsNullOrEmpty(tempoPartenza) Then
                tempo = Engine.Utils.Instance.TsToString(atleta.TempoPartenza)
            Else
                tempo = tempoPartenza
            End If
        End If


        ' The sheet is always eight cells wide: a box size of 0.6 gives a width of 4.8.
        Dim w As Double = boxSize * 8
        Dim h As Double = Me.GetH(list, usaIntestazione, usaNome, boxSize)
        ' The first row starts below the header. That header always has the category, length and
        ' climb row, plus one row each for the name and the description when they are present.
        ' With both present and a box of 0.6, y = y0 + 1.8.
        Dim y As Double = y0 + Pixel_Box
        If usaNome Then
            y += Pixel_Box
        End If
        If usaIntestazione Then
            y += Pixel_Box
        End If

        ' id numbers only Normal controls, starting at 1. progress counts rows since the last
        ' thick separator. Starting at 1 puts the first thick line above the third control when
        ' the list has no start row.
        Dim id As Integer = 1
        Dim progress As Integer = 1
        ' The mode is chosen once for the whole list. Each row adds one cell height to y through
        ' ByRef, and id and progress carry over from row to row, so the numbering and grouping
        ' stay continuous across Special and Finish rows.
        For Each i As DatiPunto In list
            If testuale Then
                Me.AggiungiPuntoTXT(gfx, i, type, x0, y, id, progress)
            Else
                Me.AggiungiPunto(gfx, i, type, x0, y, id, progress)
            End If
        Next

        ' The header is drawn at y0 after the rows, in the space left free above them. Its
        ' returned y is not used here.
        Me.AggiungiIntestazione(gfx, x0, y0, usaNome, nome, societa, tempo, descrizioneGara, categoria, lunghezza, dislivello, testuale)

        ' The thick frame spans the full height from GetH, so the header and the rows must fill
        ' exactly that many rows.
        gfx.DrawRectangle(Pen2, x0, y0, w, h)
        ' With TopLeft alignment at y0 + h, the address hangs just below the frame's bottom-left
        ' corner.
        gfx.DrawString("www.evnovo.it", Me.FontHttp, PdfSharp.Drawing.XBrushes.Black, x0, y0 + h, PdfSharp.Drawing.XStringFormats.TopLeft)

    End Sub

    ''' <summary>
    ''' Counts rows: one for each list item, one that is always present for category, length and
    ''' climb, and one each for the description and the name. It then multiplies by the box size,
    ''' converted from String with CType. For example, 10 points with a description and an athlete
    ''' give 13 rows, and 13 × 0.6 = 7.8.
    ''' </summary>
    Public Function GetH(ByVal lista As List(Of DatiPunto), ByVal aggiungiIntestazione As Boolean, ByVal aggiungiNome As Boolean, ByVal boxSize As String) As Double
        Dim h As Integer = lista.Count
        If aggiungiIntestazione Then
            h += 1
        End If
        h += 1 'aggiungo la linea della descrizione
        If aggiungiNome Then
            h += 1
        End If

        Return h * CType(boxSize, Double)
    End Function

#Region "Inizializzazione"

    Private Sub InizializzaFonts(ByVal boxsize As Double)
        ' f scales every font against the 0.6 reference cell. A box of 1.2 gives f = 2, so Font1
        ' becomes 0.52 and FontNumberA becomes 0.64.
        Dim f As Double = boxsize / 0.6
        Me.Font1 = New PdfSharp.Drawing.XFont(Me.FONT, 0.26 * f, PdfSharp.Drawing.XFontStyleEx.Regular, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        ' Font1B is the smaller fallback, used when text measured in Font1 would be wider than its
        ' cell. Font1B also draws the "Partenza" and label strings.
        Me.Font1B = New PdfSharp.Drawing.XFont(Me.FONT, 0.15 * f, PdfSharp.Drawing.XFontStyleEx.Regular, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        Me.Font2 = New PdfSharp.Drawing.XFont(Me.FONT, 0.22 * f, PdfSharp.Drawing.XFontStyleEx.Regular, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        Me.Font3 = New PdfSharp.Drawing.XFont(Me.FONT, 0.15 * f, PdfSharp.Drawing.XFontStyleEx.Regular, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        Me.FontBox1 = New PdfSharp.Drawing.XFont(Me.FONT, 0.27 * f, PdfSharp.Drawing.XFontStyleEx.Regular, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        Me.FontBox2 = New PdfSharp.Drawing.XFont(Me.FONT, 0.2 * f, PdfSharp.Drawing.XFontStyleEx.Regular, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        ' FontNumberA is bold for sequence numbers, FontNumberAS is small italic for score values,
        ' and FontNumberB is regular for control codes.
        Me.FontNumberA = New PdfSharp.Drawing.XFont(Me.FONT, 0.32 * f, PdfSharp.Drawing.XFontStyleEx.Bold, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        Me.FontNumberAS = New PdfSharp.Drawing.XFont(Me.FONT, 0.15 * f, PdfSharp.Drawing.XFontStyleEx.Italic, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        Me.FontNumberB = New PdfSharp.Drawing.XFont(Me.FONT, 0.32 * f, PdfSharp.Drawing.XFontStyleEx.Regular, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        Me.FontFinish = New PdfSharp.Drawing.XFont(Me.FONT, 0.35 * f, PdfSharp.Drawing.XFontStyleEx.Regular, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
        Me.FontHttp = New PdfSharp.Drawing.XFont(Me.FONT, 0.18 * f, PdfSharp.Drawing.XFontStyleEx.Regular, New PdfSharp.Drawing.XPdfFontOptions(PdfSharp.Pdf.PdfFontEncoding.Unicode))
    End Sub

#End Region

#Region "Aggiungi Intestazione"

    ''' <summary>
    ''' Stacks the header rows from y downward. First, when a name is used, comes the name and club
    ''' over six cells with the time over two. Then comes the description over all eight. Last comes
    ''' category, length and climb over 3 + 3 + 2 cells. It returns the y just below the last header
    ''' row.
    ''' </summary>
    Private Function AggiungiIntestazione(ByVal gfx As PdfSharp.Drawing.XGraphics,
                                          ByVal x As Double,
                                          ByVal y As Double,
                                          ByVal usanome As Boolean,
                                          ByVal nome As String,
                                          ByVal societa As String,
                                          ByVal tempo As String,
                                          ByVal intestazione As String,
                                          ByVal categoria As String,
                                          ByVal lunghezza As String,
                                          ByVal dislivello As String,
                                          ByVal usaTesto As Boolean) As Double

        Dim rect As PdfSharp.Drawing.XRect
        If usanome Then
            ' The name takes the top two thirds of the six-cell box and the club takes the bottom
            ' third. Clipping keeps long text inside its box, and Restore removes the clip before
            ' the next shape.
            rect = New PdfSharp.Drawing.XRect(x, y, 6 * Pixel_Box, Pixel_Box / 3 * 2)
            gfx.Save()
            gfx.IntersectClip(rect)
            If Not String.IsNullOrEmpty(nome) Then
                gfx.DrawString(nome, Me.Font2, PdfSharp.Drawing.XBrushes.Black, rect, PdfSharp.Drawing.XStringFormats.Center)
            End If
            gfx.Restore()
            ' The frame is drawn after Restore so the thick border is not cut by the clip
            ' rectangle.
            gfx.DrawRectangle(Pen2, x, y, 6 * Pixel_Box, Pixel_Box)
            If Not String.IsNullOrEmpty(societa) Then
                rect = New PdfSharp.Drawing.XRect(x, y + Pixel_Box / 3 * 2, 6 * Pixel_Box, Pixel_Box / 3)
                gfx.Save()
                gfx.IntersectClip(rect)
                gfx.DrawString(societa, Me.Font3, PdfSharp.Drawing.XBrushes.Black, rect, PdfSharp.Drawing.XStringFormats.Center)
                gfx.Restore()
            End If
            If Not String.IsNullOrEmpty(tempo) Then
                gfx.DrawString(tempo, Me.Font2, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + 6 * Pixel_Box, y, 2 * Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
            End If
            gfx.DrawRectangle(Pen2, x + 6 * Pixel_Box, y, 2 * Pixel_Box, Pixel_Box)
            y += Pixel_Box
        End If

        If Not String.IsNullOrEmpty(intestazione) Then
            rect = New PdfSharp.Drawing.XRect(x, y, 8 * Pixel_Box, Pixel_Box)
            gfx.Save()
            gfx.IntersectClip(rect)
            gfx.DrawString(intestazione, Me.Font2, PdfSharp.Drawing.XBrushes.Black, rect, PdfSharp.Drawing.XStringFormats.Center)
            gfx.Restore()
            gfx.DrawRectangle(Pen2, rect)
            y += Pixel_Box
        End If

        ' This row is always drawn, even when category, length and climb are all empty, which
        ' matches the row GetH always counts.
        rect = New PdfSharp.Drawing.XRect(x, y, 3 * Pixel_Box, Pixel_Box)
        If Not String.IsNullOrEmpty(categoria) Then
            gfx.Save()
            gfx.IntersectClip(rect)
            ' Text wider than three cells in Font1 switches to Font1B. With a box of 0.6 the limit
            ' is 1.8 units, and the clip still trims text too long even for Font1B.
            Dim size As PdfSharp.Drawing.XSize = gfx.MeasureString(categoria, Me.Font1)
            gfx.DrawString(categoria, IIf(size.Width > 3 * Pixel_Box, Me.Font1B, Me.Font1), PdfSharp.Drawing.XBrushes.Black, rect, PdfSharp.Drawing.XStringFormats.Center)
            gfx.Restore()
        End If
        gfx.DrawRectangle(Pen2, rect)
        If Not String.IsNullOrEmpty(lunghezza) Then
            gfx.DrawString(lunghezza, Me.Font1, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + 3 * Pixel_Box, y, 3 * Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
        End If
        gfx.DrawRectangle(Pen2, x + 3 * Pixel_Box, y, 3 * Pixel_Box, Pixel_Box)
        If Not String.IsNullOrEmpty(dislivello) Then
            gfx.DrawString(dislivello, Me.Font1, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + 6 * Pixel_Box, y, 2 * Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
        End If
        gfx.DrawRectangle(Pen2, x + 6 * Pixel_Box, y, 2 * Pixel_Box, Pixel_Box)
        ' In text mode, small captions go in the top third of each cell, over the centered values.
        If usaTesto Then
            rect = New PdfSharp.Drawing.XRect(x, y, 3 * Pixel_Box, Pixel_Box / 3)
            gfx.DrawString("Categoria", Me.Font1B, PdfSharp.Drawing.XBrushes.Black, rect, PdfSharp.Drawing.XStringFormats.Center)
            gfx.DrawString("Lunghezza", Me.Font1B, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + 3 * Pixel_Box, y, 3 * Pixel_Box, Pixel_Box / 3), PdfSharp.Drawing.XStringFormats.Center)
            gfx.DrawString("Dislivello", Me.Font1B, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + 6 * Pixel_Box, y, 2 * Pixel_Box, Pixel_Box / 3), PdfSharp.Drawing.XStringFormats.Center)
        End If

        ' This steps past the category row so the returned y is the top of the first point row.
        y += Pixel_Box

        Return y
    End Function

#End Region

#Region "Punti"

    ''' <summary>
    ''' Special and Finish rows reset progress to 0, so the control that follows gets a thick line above
    ''' it.
    ''' </summary>
    Private Sub AggiungiPunto(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal punto As DatiPunto, ByVal type As Engine.Enums.TypeLista, ByVal x As Double, ByRef y As Double, ByRef id As Integer, ByRef progress As Integer)
        Select Case punto.Type
            Case Engine.Enums.TypePunto.Normal, Engine.Enums.TypePunto.Start
                Me.DisegnaPunto(gfx, punto, type, x, y, id, progress)
            Case Engine.Enums.TypePunto.Special, Engine.Enums.TypePunto.Finish
                Me.DisegnaSpecial(gfx, punto, x, y)
                progress = 0
        End Select
    End Sub

    ''' <summary>
    ''' Columns from left: number (or image for Start), code, images C to E, dimensions, images
    ''' G and H. y, id and progress belong to the caller and are advanced here.
    ''' </summary>
    Private Sub DisegnaPunto(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal punto As DatiPunto, ByVal type As Engine.Enums.TypeLista, ByVal x As Double, ByRef y As Double, ByRef id As Integer, ByRef progress As Integer)
        If punto.Type = Engine.Enums.TypePunto.Normal Then
            Dim num As String = id.ToString
            Dim fontNumero As PdfSharp.Drawing.XFont = Me.FontNumberA
            ' Score lists show the point value in a small italic font. SequenzaLibera lists show a dash
            ' instead of the sequence number.
            If type = Engine.Enums.TypeLista.Score Then
                num = String.Format("{0}Pt", punto.Score)
                fontNumero = Me.FontNumberAS
            ElseIf type = Engine.Enums.TypeLista.SequenzaLibera Then
                num = "-"
            End If
            If Not String.IsNullOrEmpty(num) Then
                gfx.DrawString(num, fontNumero, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x, y, Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
            End If
            ' Only Normal controls consume a number, so Start rows leave the sequence
            ' unbroken.
            id += 1
        Else
            ' A Start row shows its ImgA picture in the first cell in place of a number.
            Me.DisegnaImage(gfx, punto.ImgA, x, y, Pixel_Box, Pixel_Box)
        End If
        ' The code goes in the second cell in FontNumberB. An empty code leaves the cell blank.
        If Not String.IsNullOrEmpty(punto.PrintCode) Then
            gfx.DrawString(punto.PrintCode, Me.FontNumberB, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + Pixel_Box, y, Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
        End If

        Me.DisegnaImage(gfx, punto.ImgC, x + Pixel_Box * 2, y, Pixel_Box, Pixel_Box)
        Me.DisegnaImage(gfx, punto.ImgD, x + Pixel_Box * 3, y, Pixel_Box, Pixel_Box)
        Me.DisegnaImage(gfx, punto.ImgE, x + Pixel_Box * 4, y, Pixel_Box, Pixel_Box)
        ' The sixth cell depends on Dimension. None shows ImgF. Altezza shows Dim1 alone.
        ' Dimensione shows "Dim1xDim2", for example "2x3". The two remaining kinds split the cell
        ' into quarters.
        Select Case punto.Dimension
            Case Engine.Enums.TypeDimensioni.None
                Me.DisegnaImage(gfx, punto.ImgF, x + Pixel_Box * 5, y, Pixel_Box, Pixel_Box)
            Case Engine.Enums.TypeDimensioni.Altezza
                If Not String.IsNullOrEmpty(punto.Dim1) Then
                    gfx.DrawString(punto.Dim1, Me.FontBox1, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + Pixel_Box * 5, y, Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
                End If
            Case Engine.Enums.TypeDimensioni.Dimensione
                Dim str As String = String.Format("{0}x{1}", punto.Dim1, punto.Dim2)
                If Not String.IsNullOrEmpty(str) Then
                    gfx.DrawString(str, Me.FontBox1, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + Pixel_Box * 5, y, Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
                End If
            ' Dim1 goes in the top-left quarter of the cell and Dim2 in the bottom-right quarter.
            ' Only AltezzaPendio adds the diagonal, from bottom-left to top-right.
            Case Engine.Enums.TypeDimensioni.AltezzaPendio, Engine.Enums.TypeDimensioni.AltezzaDueOggetti
                If Not String.IsNullOrEmpty(punto.Dim1) Then
                    gfx.DrawString(punto.Dim1, Me.FontBox2, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + Pixel_Box * 5, y, Pixel_Box / 2, Pixel_Box / 2), PdfSharp.Drawing.XStringFormats.Center)
                End If
                If Not String.IsNullOrEmpty(punto.Dim2) Then
                    gfx.DrawString(punto.Dim2, Me.FontBox2, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + Pixel_Box * 5.5, y + Pixel_Box / 2, Pixel_Box / 2, Pixel_Box / 2), PdfSharp.Drawing.XStringFormats.Center)
                End If
                If punto.Dimension = Engine.Enums.TypeDimensioni.AltezzaPendio Then
                    gfx.DrawLine(Pen1, x + 5 * Pixel_Box, y + Pixel_Box, x + 6 * Pixel_Box, y)
                End If
        End Select
        Me.DisegnaImage(gfx, punto.ImgG, x + Pixel_Box * 6, y, Pixel_Box, Pixel_Box)
        Me.DisegnaImage(gfx, punto.ImgH, x + Pixel_Box * 7, y, Pixel_Box, Pixel_Box)

        ' Thin borders go around all eight cells first. Then thick verticals at 0, 3, 6 and 8
        ' cells split the row into the same 3 + 3 + 2 groups as the category row of the header.
        gfx.DrawRectangle(Pen1, x, y, Pixel_Box, Pixel_Box)
        gfx.DrawRectangle(Pen1, x + Pixel_Box, y, Pixel_Box, Pixel_Box)
        gfx.DrawRectangle(Pen1, x + Pixel_Box * 2, y, Pixel_Box, Pixel_Box)
        gfx.DrawRectangle(Pen1, x + Pixel_Box * 3, y, Pixel_Box, Pixel_Box)
        gfx.DrawRectangle(Pen1, x + Pixel_Box * 4, y, Pixel_Box, Pixel_Box)
        gfx.DrawRectangle(Pen1, x + Pixel_Box * 5, y, Pixel_Box, Pixel_Box)
        gfx.DrawRectangle(Pen1, x + Pixel_Box * 6, y, Pixel_Box, Pixel_Box)
        gfx.DrawRectangle(Pen1, x + Pixel_Box * 7, y, Pixel_Box, Pixel_Box)
        gfx.DrawLine(Pen2, x, y, x, y + Pixel_Box)
        gfx.DrawLine(Pen2, x + Pixel_Box * 8, y, x + Pixel_Box * 8, y + Pixel_Box)
        gfx.DrawLine(Pen2, x + Pixel_Box * 3, y, x + Pixel_Box * 3, y + Pixel_Box)
        gfx.DrawLine(Pen2, x + Pixel_Box * 6, y, x + Pixel_Box * 6, y + Pixel_Box)

        ' A thick top edge marks a group of three. Take a list of Start then C1 to C7. Start has
        ' progress 1, so it gets no line, and it then resets progress to 0. C1 at 0 gets a line,
        ' C2 and C3 do not, C4 at 3 gets one, and C7 at 6 gets one.
        If progress Mod 3 = 0 Then
            gfx.DrawLine(Pen2, x, y, x + Pixel_Box * 8, y)
        End If
        ' A Start row closes a group, so the next row gets a thick line above it.
        If punto.Type = Engine.Enums.TypePunto.Start Then
            progress = 0
        Else
            progress += 1
        End If
        ' This moves the caller's y down one row, so the next row draws directly below.
        y += Pixel_Box
    End Sub

    ''' <summary>
    ''' Draws one full-width row, with ImgA stretched over all eight cells. For the ImgA ids listed
    ''' below, Dim1 is drawn centered over the picture in FontFinish.
    ''' </summary>
    Private Sub DisegnaSpecial(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal punto As DatiPunto, ByVal x As Double, ByRef y As Double)
        Me.DisegnaImage(gfx, punto.ImgA, x, y, Pixel_Box * 8, Pixel_Box)
        Select Case (punto.ImgA)
            Case 10001, 10002, 10006, 10007, 10008, 10009, 10010
                If Not String.IsNullOrEmpty(punto.Dim1) Then
                    gfx.DrawString(punto.Dim1, Me.FontFinish, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x, y, 8 * Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
                End If
        End Select
        ' The thick rectangle also gives this row a heavy top edge, separating it from the row
        ' above.
        gfx.DrawRectangle(Pen2, x, y, 8 * Pixel_Box, Pixel_Box)
        gfx.DrawLine(Pen2, x, y, x, y + Pixel_Box)
        gfx.DrawLine(Pen2, x + Pixel_Box * 8, y, x + Pixel_Box * 8, y + Pixel_Box)
        y += Pixel_Box
    End Sub
    ''' <summary>
    ''' Draws the picture for imageId into the given rectangle. It first looks in the cache, then
    ''' loads the resource named "bmp" plus the id. When no such resource exists, nothing is drawn
    ''' and nothing is cached, so the lookup repeats on the next request for that id.
    ''' </summary>
    Private Sub DisegnaImage(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal imageId As Integer, ByVal x As Double, ByVal y As Double, ByVal w As Double, ByVal h As Double)
        Dim xi As PdfSharp.Drawing.XImage = Nothing
        If Not Me.Images.TryGetValue(imageId, xi) Then
            Dim img As System.Drawing.Image = CType(My.Resources.ResourceManager.GetObject(String.Format("bmp{0}", imageId)), System.Drawing.Image)
            If img Is Nothing Then
                Exit Sub
            End If
            ' PDFsharp 6 reads images from a stream: the bitmap goes in as PNG.
            Dim ms As New IO.MemoryStream()
            img.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
            ms.Position = 0
            xi = PdfSharp.Drawing.XImage.FromStream(ms)
            ' Assigning through Item adds the new entry, so later calls for this id skip the
            ' resource and PNG steps.
            Me.Images.Item(imageId) = xi
        End If
        gfx.DrawImage(xi, x, y, w, h)
    End Sub

    ''' <summary>
    ''' This uses the same dispatch and progress reset as AggiungiPunto, so numbering stays the same
    ''' in both modes.
    ''' </summary>
    Private Sub AggiungiPuntoTXT(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal punto As DatiPunto, ByVal type As Engine.Enums.TypeLista, ByVal x As Double, ByRef y As Double, ByRef id As Integer, ByRef progress As Integer)
        Select Case punto.Type
            Case Engine.Enums.TypePunto.Normal, Engine.Enums.TypePunto.Start
                Me.DisegnaPuntoTXT(gfx, punto, type, x, y, id, progress)
            Case Engine.Enums.TypePunto.Special, Engine.Enums.TypePunto.Finish
                Me.DisegnaSpecialTXT(gfx, punto, x, y)
                progress = 0
        End Select
    End Sub

    ''' <summary>
    ''' The text variant has no inner cell grid: number and code, or "Partenza" over two boxes for
    ''' Start, then the description text over the remaining six boxes.
    ''' </summary>
    Private Sub DisegnaPuntoTXT(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal punto As DatiPunto, ByVal type As Engine.Enums.TypeLista, ByVal x As Double, ByRef y As Double, ByRef id As Integer, ByRef progress As Integer)
        If punto.Type = Engine.Enums.TypePunto.Normal Then
            Dim num As String = id.ToString
            Dim fontNumero As PdfSharp.Drawing.XFont = Me.FontNumberA
            If type = Engine.Enums.TypeLista.Score Then
                num = String.Format("{0}Pt", punto.Score)
                fontNumero = Me.FontNumberAS
            ElseIf type = Engine.Enums.TypeLista.SequenzaLibera Then
                num = "-"
            End If
            If Not String.IsNullOrEmpty(num) Then
                gfx.DrawString(num, fontNumero, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x, y, Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
            End If
            ' This increments exactly as the graphic path does, so a Start row never uses up a
            ' number here either.
            id += 1

            If Not String.IsNullOrEmpty(punto.PrintCode) Then
                gfx.DrawString(punto.PrintCode, Me.FontNumberB, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x + Pixel_Box, y, Pixel_Box, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
            End If
        Else
            ' A Start row has no picture in text mode. Its label spans the number and code cells.
            gfx.DrawString("Partenza", Me.Font1B, PdfSharp.Drawing.XBrushes.Black, New PdfSharp.Drawing.XRect(x, y, Pixel_Box * 2, Pixel_Box), PdfSharp.Drawing.XStringFormats.Center)
        End If


        ' The description is clipped to the six cells after the number and code. It switches to
        ' Font1B when its Font1 width exceeds six cells, for example 3.6 units at a box of 0.6.
        If Not String.IsNullOrEmpty(punto.Text) Then
            Dim rect As PdfSharp.Drawing.XRect = New PdfSharp.Drawing.XRect(x + Pixel_Box * 2, y, Pixel_Box * 6, Pixel_Box)
            gfx.Save()
            gfx.IntersectClip(rect)
            Dim size As PdfSharp.Drawing.XSize = gfx.MeasureString(punto.Text, Me.Font1)
            gfx.DrawString(punto.Text, IIf(size.Width > 6 * Pixel_Box, Me.Font1B, Me.Font1), PdfSharp.Drawing.XBrushes.Black, rect, PdfSharp.Drawing.XStringFormats.Center)
            gfx.Restore()
        End If

        ' Only the two thick outer edges are drawn, so text rows have no cell borders and no group
        ' separator lines.
        gfx.DrawLine(Pen2, x, y, x, y + Pixel_Box)
        gfx.DrawLine(Pen2, x + Pixel_Box * 8, y, x + Pixel_Box * 8, y + Pixel_Box)

        If punto.Type = Engine.Enums.TypePunto.Start Then
            progress = 0
        Else
            progress += 1
        End If
        y += Pixel_Box
    End Sub

    ''' <summary>
    ''' Gets the row's text from Description.GetDescriptionSpecial and writes it clipped to the full
    ''' eight-cell width. It moves to Font1B once the Font1 width passes six cells. An empty result
    ''' leaves the row blank but still framed.
    ''' </summary>
    Private Sub DisegnaSpecialTXT(ByVal gfx As PdfSharp.Drawing.XGraphics, ByVal punto As DatiPunto, ByVal x As Double, ByRef y As Double)
        Dim s As String = Description.GetDescriptionSpecial(punto)
        If Not String.IsNullOrEmpty(s) Then
            Dim rect As PdfSharp.Drawing.XRect = New PdfSharp.Drawing.XRect(x, y, Pixel_Box * 8, Pixel_Box)
            gfx.Save()
            gfx.IntersectClip(rect)
            Dim size As PdfSharp.Drawing.XSize = gfx.MeasureString(s, Me.Font1)
            gfx.DrawString(s, IIf(size.Width > 6 * Pixel_Box, Me.Font1B, Me.Font1), PdfSharp.Drawing.XBrushes.Black, rect, PdfSharp.Drawing.XStringFormats.Center)
            gfx.Restore()
        End If
        ' The frame and the y step run even when there is no text, so the total row count still
        ' matches GetH.
        gfx.DrawRectangle(Pen2, x, y, 8 * Pixel_Box, Pixel_Box)
        gfx.DrawLine(Pen2, x, y, x, y + Pixel_Box)
        gfx.DrawLine(Pen2, x + Pixel_Box * 8, y, x + Pixel_Box * 8, y + Pixel_Box)
        y += Pixel_Box
    End Sub

#End Region

End Class
