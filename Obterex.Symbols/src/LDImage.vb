' Renders a control description list as an 800-pixel-wide bitmap of 100-pixel cells, and can also
' save one as a temporary PNG file. CreaImmagine sizes the bitmap with GetH, draws one row per
' point starting below the header rows, then draws the header itself at the top. Each row goes
' through a dispatcher that chooses between a point row and a full-width special row, in symbol or
' text form. The y position, the running id and the progress counter are passed ByRef from row to
' row. Rows are drawn with the pens and fonts held by the single shared instance.
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Public Class LDImage

#Region " Costruttore "

    ''' <summary>
    ''' The constructor is private, so callers use the shared Instance and every image reuses the
    ''' same pens and fonts.
    ''' </summary>
    Private Sub New()

        Me.Pen1 = New Pen(Color.Black, BORDER_MIN)
        Me.Pen2 = New Pen(Color.Black, BORDER_MAX)

        Me.Font1 = New Font(FONT, 40)
        Me.Font1B = New Font(FONT, 25)
        Me.Font2 = New Font(FONT, 30)
        Me.Font3 = New Font(FONT, 20)
        Me.FontBox1 = New Font(FONT, 30)
        Me.FontBox2 = New Font(FONT, 24)

        Me.FontNumberA = New Font(FONT, 40, FontStyle.Bold)
        Me.FontNumberAS = New Font(FONT, 24, FontStyle.Italic)
        Me.FontNumberB = New Font(FONT, 38)

    End Sub

#End Region

    ''' <summary>
    ''' Looks up the category, renders its list through CreaImmagine and saves it as a PNG under a
    ''' fresh temporary name. The bitmap is disposed here and only the path is returned, so the
    ''' caller owns the file on disk.
    ''' </summary>
    Public Function CreaLista(fl As FileSymbols, categoria As String) As String

        ' GetTempFileName creates an empty .tmp file on disk. The .png path from ChangeExtension
        ' is a separate file, so the .tmp file is deleted first.
        Dim path As String = IO.Path.GetTempFileName()
        IO.File.Delete(path)
        path = IO.Path.ChangeExtension(path, "png")

        Using bmp As Bitmap = Me.CreaImmagine(fl, categoria)
            bmp.Save(path, Imaging.ImageFormat.Png)
        End Using

        Return path

    End Function

    ''' <summary>
    ''' Saves a bitmap the caller has already built, using the same temporary-path scheme as the
    ''' overload above. The bitmap is not disposed here, so the caller still owns it.
    ''' </summary>
    Public Function CreaLista(bmp As Bitmap) As String

        Dim path As String = IO.Path.GetTempFileName()
        IO.File.Delete(path)
        path = IO.Path.ChangeExtension(path, "png")
        bmp.Save(path, Imaging.ImageFormat.Png)

        Return path

    End Function

    ''' <summary>
    ''' Resolves category to course to points. A missing category or course raises an exception
    ''' instead of returning an empty image.
    ''' </summary>
    Public Function CreaImmagine(fl As FileSymbols, categoria As String) As Bitmap

        Dim cat As DatiCategoriaLista = fl.GetCategoria(categoria)
        If cat Is Nothing Then
            Throw New Exception("Categoria mancante")
        End If

        Dim per As DatiPercorsoLista = fl.GetPercorso(cat.Course)
        If per Is Nothing Then
            Throw New Exception("Percorso mancante")
        End If

        ' GetPoints receives the file's full point collection; the list it returns sets the row
        ' order.
        Dim list As List(Of DatiPunto) = per.GetPoints(fl.Points)

        ' The name, club and time rows are left off, and the category's UseText flag chooses
        ' between text rows and symbol rows.
        Return Me.CreaImmagine(list, fl.ListType, fl.Description, categoria, per.Lenght, per.Climb, testuale:=cat.UseText)

    End Function

    ''' <summary>
    ''' Builds the whole list bitmap. The height from GetH must match the header rows counted below
    ''' and the rows AggiungiIntesatazione draws; otherwise rows overlap or are cut off. The caller
    ''' owns the returned bitmap.
    ''' </summary>
    Public Function CreaImmagine(list As List(Of DatiPunto),
                                 type As TypeLista,
                                 descrizioneGara As String, categoria As String, lunghezza As String, dislivello As String,
                                 Optional usanome As Boolean = False, Optional nomeAtleta As String = "", Optional nomeSocieta As String = "", Optional tempoAtleta As String = "",
                                 Optional testuale As Boolean = False) As Bitmap

        ' Dimensiono il bitmap
        Dim Bmp As New Bitmap(800, Me.GetH(list, Not String.IsNullOrEmpty(descrizioneGara), usanome))

        ' Inizializzo il grafico
        Using g As Graphics = Graphics.FromImage(Bmp)
            g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            ' New bitmaps are transparent, so white is filled first and the drawn rows and text
            ' sit on an opaque background.
            g.FillRectangle(Brushes.White, 0, 0, Bmp.Width, Bmp.Height)

            ' Spazio per l'intestazione
            Dim y As Integer = PIXEL_BOX

            ' Aggiungo il nome e la societa se richiesti
            If usanome Then
                y += PIXEL_BOX
            End If
            ' Point rows start below the header rows. For example, with a name and a description
            ' the first point row is at y = 300.
            If Not String.IsNullOrEmpty(descrizioneGara) Then y += PIXEL_BOX
            ' Inizializzo gli indici per disegnare i rettangoli ID e PT/
            Dim id As Integer = 1
            ' progress starts at 1, so a first row that is not a Start gets no thick top rule.
            ' After a Start, Special or Finish row it drops to 0, and the next point row gets one.
            Dim progress As Integer = 1

            ' Every row is drawn through one of the two dispatchers, which advance y by one cell
            ' height.
            For Each punto In list
                If (testuale) Then
                    Me.AggiungiPuntoTxt(g, punto, type, y, id, progress)
                Else
                    Me.AggiungiPunto(g, punto, type, y, id, progress)
                End If
            Next

            ' The header is drawn last, at y = 0, over the space that was left free above the
            ' rows.
            Me.AggiungiIntesatazione(g, usanome, nomeAtleta, nomeSocieta, tempoAtleta, descrizioneGara, categoria, lunghezza, dislivello, testuale)
        End Using

        Return Bmp

    End Function

#Region " Gestione Punti "

    ''' <summary>
    ''' Height in pixels is rows × PIXEL_BOX. For example, 10 points with a description and no name
    ''' give (10 + 1 + 1) × 100 = 1200.
    ''' </summary>
    Public Function GetH(lista As List(Of DatiPunto), aggiungiIntestazione As Boolean, aggiungiNome As Boolean) As Integer

        Dim y As Integer = lista.Count
        If aggiungiIntestazione Then
            y += 1
        End If
        ' This is the category, length and climb row, which is always present.
        y += 1
        If aggiungiNome Then
            y += 1
        End If

        Return y * PIXEL_BOX
    End Function

    ''' <summary>
    ''' Draws the header from the top down: an optional name row, an optional description row, then
    ''' the category row. It returns the total header height, e.g. 300 when all three rows are
    ''' present.
    ''' </summary>
    Private Function AggiungiIntesatazione(g As Graphics,
                                           usanome As Boolean, nome As String, societa As String, tempo As String,
                                           intestazione As String,
                                           categoria As String, lunghezza As String, dislivello As String,
                                           testuale As Boolean) As Integer

        Dim cBoxY As Integer = 0

        Dim sz As SizeF
        Dim fontCategoria As Font

        ' Se richiesta devo aggiungere il nome 
        If usanome Then
            sz = g.MeasureString(nome, Font2)
            ' The name is centred across 0–600, and dividing by 3 lifts it into the upper part of
            ' the cell so the club fits in the lower half.
            g.DrawString(nome, Font2, Brushes.Black, (600 - sz.Width) / 2, (cBoxY + (PIXEL_BOX - sz.Height) / 3))
            g.DrawRectangle(Pen2, 0, cBoxY, 600, PIXEL_BOX)

            ' Aggiungo la Societa
            sz = g.MeasureString(societa, Font3)
            ' The club name is centred vertically within the lower half of the same 600-wide cell.
            g.DrawString(societa, Font3, Brushes.Black, (600 - sz.Width) / 2, (cBoxY + PIXEL_BOX * 0.5 + (PIXEL_BOX * 0.5 - sz.Height) / 2))

            ' Aggiungo il tempo
            sz = g.MeasureString(tempo, Font2)
            g.DrawString(tempo, Font2, Brushes.Black, 600 + (200 - sz.Width) / 2, (cBoxY + (PIXEL_BOX - sz.Height) / 2))
            g.DrawRectangle(Pen2, 600, cBoxY, 200, PIXEL_BOX)

            cBoxY += PIXEL_BOX
        End If

        If Not String.IsNullOrEmpty(intestazione) Then
            sz = g.MeasureString(intestazione, Font2)
            g.DrawString(intestazione, Font2, Brushes.Black, (800 - sz.Width) / 2, (cBoxY + (PIXEL_BOX - sz.Height) / 2))
            g.DrawRectangle(Pen2, 0, cBoxY, 800, PIXEL_BOX)
            cBoxY += PIXEL_BOX
        End If

        Dim cY As Single = 0
        ' In text mode the values move down 12.5 px to leave room for the small captions drawn at
        ' the top-left of each cell.
        If testuale Then cY = 12.5

        sz = g.MeasureString(categoria, Font1)
        fontCategoria = Font1
        ' A category wider than its 300-pixel cell in the 40-point font falls back to the 25-point
        ' font. Text wider than that is not shrunk further.
        If sz.Width > 300 Then
            fontCategoria = Font1B
            sz = g.MeasureString(categoria, Font1B)
        End If
        g.DrawString(categoria, fontCategoria, Brushes.Black, (300 - sz.Width) / 2, (cY + cBoxY + (PIXEL_BOX - sz.Height) / 2))
        g.DrawRectangle(Pen2, 0, cBoxY, 300, PIXEL_BOX)

        sz = g.MeasureString(lunghezza, Font1)
        g.DrawString(lunghezza, Font1, Brushes.Black, 300 + (300 - sz.Width) / 2, (cY + cBoxY + (PIXEL_BOX - sz.Height) / 2))
        g.DrawRectangle(Pen2, 300, cBoxY, 300, PIXEL_BOX)

        sz = g.MeasureString(dislivello, Font1)
        g.DrawString(dislivello, Font1, Brushes.Black, 600 + (200 - sz.Width) / 2, (cY + cBoxY + (PIXEL_BOX - sz.Height) / 2))
        g.DrawRectangle(Pen2, 600, cBoxY, 200, PIXEL_BOX)

        ' Captions are drawn at each cell's top-left corner. The measurements on these lines do
        ' not affect the captions' positions.
        If testuale Then
            g.DrawString("Categoria", Font1B, Brushes.Black, 0, cBoxY)
            sz = g.MeasureString(lunghezza, Font1)
            g.DrawString("Lunghezza", Font1B, Brushes.Black, 300, cBoxY)
            sz = g.MeasureString(dislivello, Font1)
            g.DrawString("Dislivello", Font1B, Brushes.Black, 600, cBoxY)
        End If

        cBoxY += PIXEL_BOX

        Return cBoxY
    End Function

    ''' <summary>
    ''' Normal and Start rows become eight-cell symbol rows. Special and Finish rows span the full
    ''' width and reset progress, so the next point row starts a new group of three. Any other type
    ''' draws nothing and leaves y unchanged.
    ''' </summary>
    Private Sub AggiungiPunto(g As Graphics, punto As DatiPunto, type As TypeLista, ByRef y As Integer, ByRef id As Integer, ByRef progress As Integer)
        Select Case punto.Type
            Case TypePunto.Normal,
                 TypePunto.Start
                Me.DisegnaPunto(g, punto, type, y, id, progress)

            Case TypePunto.Special, TypePunto.Finish
                Me.DisegnaSpecial(g, punto, y)
                progress = 0
        End Select

    End Sub
    ''' <summary>
    ''' Draws one row of eight 100-pixel cells. Cell 0 holds the number, score or dash, or for a
    ''' Start the ImgA symbol. Cell 1 holds PrintCode, cells 2–4 hold ImgC to ImgE, cell 5 holds
    ''' ImgF or dimensions, and cells 6–7 hold ImgG and ImgH.
    ''' </summary>
    Private Sub DisegnaPunto(g As Graphics, punto As DatiPunto, type As TypeLista, ByRef y As Integer, ByRef id As Integer, ByRef progress As Integer)

        Dim sz As SizeF

        If punto.Type = TypePunto.Normal Then
            ' ID o punteggio
            Dim strg As String = id.ToString
            Dim fnt As Font = Me.FontNumberA
            ' Score lists show the point value in a smaller italic font and SequenzaLibera lists show a
            ' dash. In every case id still advances, so numbering continues.
            If (type = TypeLista.Score) Then
                strg = String.Format("{0}Pt", punto.Score)
                fnt = Me.FontNumberAS
            ElseIf type = TypeLista.SequenzaLibera Then
                strg = "-"

            End If
            sz = g.MeasureString(strg, fnt)
            ' The text is centred in the cell. For example, a 40-pixel-wide string is drawn at x =
            ' (100 − 40) / 2 = 30.
            g.DrawString(strg, fnt, Brushes.Black, (PIXEL_BOX - sz.Width) / 2, y + (PIXEL_BOX - sz.Height) / 2)
            ' Only Normal rows consume a sequence number.
            id += 1

        Else
            ' Lato A
            Me.DisegnaImage(g, punto.ImgA, 0, y)
        End If

        ' Id
        sz = g.MeasureString(punto.PrintCode, FontNumberB)
        ' The code goes in the second cell, x 100–200, centred in the same way.
        g.DrawString(punto.PrintCode, FontNumberB, Brushes.Black, PIXEL_BOX + (PIXEL_BOX - sz.Width) / 2, y + (PIXEL_BOX - sz.Height) / 2)

        ' Lati 
        Me.DisegnaImage(g, punto.ImgC, 200, y)
        Me.DisegnaImage(g, punto.ImgD, 300, y)
        Me.DisegnaImage(g, punto.ImgE, 400, y)

        ' Cell 5 shows either the ImgF symbol or dimension text, never both.
        Select Case punto.Dimension
            Case TypeDimensioni.None
                ' Lato F
                Me.DisegnaImage(g, punto.ImgF, 500, y)

            Case TypeDimensioni.Altezza
                sz = g.MeasureString(punto.Dim1, Me.FontBox1)
                g.DrawString(punto.Dim1, Me.FontBox1, Brushes.Black, 500 + (PIXEL_BOX - sz.Width) / 2, y + (PIXEL_BOX - sz.Height) / 2)

            Case TypeDimensioni.Dimensione
                Dim t As String = String.Format("{0}x{1}", punto.Dim1, punto.Dim2)
                sz = g.MeasureString(t, Me.FontBox1)
                g.DrawString(t, Me.FontBox1, Brushes.Black, 500 + (PIXEL_BOX - sz.Width) / 2, y + (PIXEL_BOX - sz.Height) / 2)

            Case TypeDimensioni.AltezzaPendio, TypeDimensioni.AltezzaDueOggetti
                ' Both values are constants, about 66.7 × 50 px. Dim1 is centred in the top-left
                ' part of the cell and Dim2 in the lower band shifted right by w.
                Const w As Double = PIXEL_BOX / 1.5
                Const h As Double = PIXEL_BOX / 2
                sz = g.MeasureString(punto.Dim1, Me.FontBox2)
                g.DrawString(punto.Dim1, Me.FontBox2, Brushes.Black, 500 + (w - sz.Width) / 2, y + (h - sz.Height) / 2)
                sz = g.MeasureString(punto.Dim2, Me.FontBox2)
                g.DrawString(punto.Dim2, Me.FontBox2, Brushes.Black, 500 + w + (w - sz.Width) / 2, y + h + (h - sz.Height) / 2)

                If punto.Dimension = TypeDimensioni.AltezzaPendio Then
                    Using p As Pen = New Pen(Color.Black, 2)
                        ' The diagonal runs from the cell's bottom-left corner to its top-right
                        ' corner.
                        g.DrawLine(p, 500, y + PIXEL_BOX, 600, y)
                    End Using
                End If

        End Select

        ' Lato G 
        Me.DisegnaImage(g, punto.ImgG, 600, y)

        ' Lato H
        Me.DisegnaImage(g, punto.ImgH, 700, y)

        ' Cornice esterna
        g.DrawRectangle(Pen1, 0, y, PIXEL_BOX, PIXEL_BOX)
        ' These eight thin frames draw the cell grid; the heavier lines below are drawn over them.
        g.DrawRectangle(Pen1, PIXEL_BOX, y, PIXEL_BOX, PIXEL_BOX)
        g.DrawRectangle(Pen1, PIXEL_BOX * 2, y, PIXEL_BOX, PIXEL_BOX)
        g.DrawRectangle(Pen1, PIXEL_BOX * 3, y, PIXEL_BOX, PIXEL_BOX)
        g.DrawRectangle(Pen1, PIXEL_BOX * 4, y, PIXEL_BOX, PIXEL_BOX)
        g.DrawRectangle(Pen1, PIXEL_BOX * 5, y, PIXEL_BOX, PIXEL_BOX)
        g.DrawRectangle(Pen1, PIXEL_BOX * 6, y, PIXEL_BOX, PIXEL_BOX)
        g.DrawRectangle(Pen1, PIXEL_BOX * 7, y, PIXEL_BOX, PIXEL_BOX)

        ' Rettangoli box esterni
        g.DrawLine(Me.Pen2, 0, y, 0, y + PIXEL_BOX)
        ' Thick lines at x 0 and 800 form the outer left and right edges of the list.
        g.DrawLine(Me.Pen2, PIXEL_BOX * 8, y, PIXEL_BOX * 8, y + PIXEL_BOX)

        ' Separatori box interni
        g.DrawLine(Me.Pen2, PIXEL_BOX * 3, y, PIXEL_BOX * 3, y + PIXEL_BOX)
        ' Thick separators at x 300 and 600 split the row into the groups 0–300, 300–600 and
        ' 600–800.
        g.DrawLine(Me.Pen2, PIXEL_BOX * 6, y, PIXEL_BOX * 6, y + PIXEL_BOX)

        ' Riga esterna Box
        If progress Mod 3 = 0 Then
            ' A thick top rule is drawn every third point row counted from the last reset. For
            ' example, after a Start the rows with progress 0, 3, 6… get it.
            g.DrawLine(Me.Pen2, 0, y, 8 * PIXEL_BOX, y)
        End If

        ' Incremento progress
        If punto.Type = TypePunto.Start Then
            ' A Start resets the count, so the first point after it opens a group with a thick
            ' rule.
            progress = 0
        Else
            progress += 1
        End If

        ' Incremento Y
        y += PIXEL_BOX

    End Sub
    ''' <summary>
    ''' Special rows stretch the ImgA symbol across all 800 pixels and one row of height.
    ''' </summary>
    Private Sub DisegnaSpecial(g As Graphics, punto As DatiPunto, ByRef y As Integer)
        Me.DisegnaImage(g, punto.ImgA, 0, y, 800)

        ' For these image ids only, the Dim1 text is drawn centred over the symbol.
        Select Case punto.ImgA
            Case 10001, 10002, 10006 To 10010
                Dim sz As SizeF = g.MeasureString(punto.Dim1, Font1)
                g.DrawString(punto.Dim1, Me.Font1, Brushes.Black, (800 - sz.Width) / 2, y + (PIXEL_BOX - sz.Height) / 2)
        End Select

        ' Cornice esterna
        g.DrawRectangle(Me.Pen2, 0, y, 800, PIXEL_BOX)
        g.DrawLine(Me.Pen2, 0, y, 0, y + PIXEL_BOX)
        g.DrawLine(Me.Pen2, 800, y, 800, y + PIXEL_BOX)

        ' Incremento Y
        y += PIXEL_BOX

    End Sub
    ''' <summary>
    ''' Images come from the resources by the name "bmp" followed by the id. An id with no matching
    ''' resource draws nothing, which leaves the cell blank.
    ''' </summary>
    Private Sub DisegnaImage(g As Graphics, imageId As Integer, x As Integer, y As Integer, Optional w As Integer = PIXEL_BOX, Optional h As Integer = PIXEL_BOX)
        Dim im As Image = CType(My.Resources.ResourceManager.GetObject("bmp" & imageId.ToString), Image)
        If im Is Nothing Then Return
        g.DrawImage(im, x, y, w, h)

    End Sub

#End Region

#Region " Punti Testuali "


    ''' <summary>
    ''' This is the text counterpart of AggiungiPunto, with the same dispatch rules and the same
    ''' progress reset.
    ''' </summary>
    Private Sub AggiungiPuntoTxt(g As Graphics, punto As DatiPunto, type As TypeLista, ByRef y As Integer, ByRef id As Integer, ByRef progress As Integer)
        Select Case punto.Type
            Case TypePunto.Normal,
                 TypePunto.Start
                Me.DisegnaPuntoTxt(g, punto, type, y, id, progress)

            Case TypePunto.Special, TypePunto.Finish
                Me.DisegnaSpecialTxt(g, punto, y)
                progress = 0
        End Select

    End Sub
    Private Sub DisegnaPuntoTxt(g As Graphics, punto As DatiPunto, type As TypeLista, ByRef y As Integer, ByRef id As Integer, ByRef progress As Integer)

        Dim sz As SizeF

        ' The number cell follows the same rules as DisegnaPunto, so text rows and symbol rows
        ' keep the same numbering.
        If punto.Type = TypePunto.Normal Then
            ' ID o punteggio
            Dim strg As String = id.ToString
            Dim fnt As Font = Me.FontNumberA
            If (type = TypeLista.Score) Then
                strg = String.Format("{0}Pt", punto.Score)
                fnt = Me.FontNumberAS
            ElseIf type = TypeLista.SequenzaLibera Then
                strg = "-"
            End If
            sz = g.MeasureString(strg, fnt)
            g.DrawString(strg, fnt, Brushes.Black, (PIXEL_BOX - sz.Width) / 2, y + (PIXEL_BOX - sz.Height) / 2)
            id += 1
        Else
            ' Start rows show the label centred across the first two cells (x 0–200).
            sz = g.MeasureString("Partenza", Font1B)
            g.DrawString("Partenza", Font1B, Brushes.Black, (200 - sz.Width) / 2, y + (PIXEL_BOX - sz.Height) / 2)
        End If

        ' Id
        sz = g.MeasureString(punto.PrintCode, FontNumberB)
        ' The point's Text spans cells 2–7, x 200–800.
        g.DrawString(punto.PrintCode, FontNumberB, Brushes.Black, PIXEL_BOX + (PIXEL_BOX - sz.Width) / 2, y + (PIXEL_BOX - sz.Height) / 2)
        ' Lati 
        Me.AggiungiTesto(g, punto.Text, 200, y, 600, PIXEL_BOX)

        ' Rettangoli box esterni
        g.DrawLine(Me.Pen2, 0, y, 0, y + PIXEL_BOX)
        ' Only the outer edges are drawn here; no cell grid or group rules are drawn in text rows.
        g.DrawLine(Me.Pen2, PIXEL_BOX * 8, y, PIXEL_BOX * 8, y + PIXEL_BOX)

        ' Incremento progress
        If punto.Type = TypePunto.Start Then
            progress = 0
        Else
            progress += 1
        End If

        ' Incremento Y
        y += PIXEL_BOX

    End Sub
    Private Sub DisegnaSpecialTxt(g As Graphics, punto As DatiPunto, ByRef y As Integer)
        ' The row text comes from Description.GetDescriptionSpecial and is placed across the full
        ' 800-pixel width.
        Dim txt As String = Description.GetDescriptionSpecial(punto)
        Me.AggiungiTesto(g, txt, 0, y, 800, PIXEL_BOX)

        ' Cornice esterna
        g.DrawRectangle(Me.Pen2, 0, y, 800, PIXEL_BOX)
        g.DrawLine(Me.Pen2, 0, y, 0, y + PIXEL_BOX)
        g.DrawLine(Me.Pen2, 800, y, 800, y + PIXEL_BOX)

        ' Incremento Y
        y += PIXEL_BOX

    End Sub
    ''' <summary>
    ''' Centres text in the box at (x, y, w, h). Null or empty text draws nothing.
    ''' </summary>
    Private Sub AggiungiTesto(g As Graphics, text As String, x As Single, y As Single, w As Single, h As Single)

        If String.IsNullOrEmpty(text) Then Return

        Dim f As Font = Font1
        Dim sz As SizeF
        sz = g.MeasureString(text, f)

        ' The fallback threshold is the area width w, so text wider than its area switches to the
        ' smaller font.
        If sz.Width > w Then
            sz = g.MeasureString(text, Font1B)
            f = Font1B
        End If

        ' With the smaller font the text can still overflow; a negative offset then lets it spill
        ' past both sides evenly.
        g.DrawString(text, f, Brushes.Black, x + (w - sz.Width) / 2, y + (h - sz.Height) / 2)

    End Sub

#End Region

    ''' <summary>
    ''' Pen1 draws the thin cell grid and Pen2 the thick outer, group and header lines.
    ''' </summary>
    Private Pen1 As Pen
    Private Pen2 As Pen

    Private Font1 As Font
    Private Font1B As Font
    Private Font2 As Font
    Private Font3 As Font
    Private FontBox1 As Font
    Private FontBox2 As Font

    Private FontNumberA As Font
    Private FontNumberAS As Font
    Private FontNumberB As Font

    ''' <summary>
    ''' Many sizes below are written as multiples of it (200, 300, 500, 600, 800), so changing it
    ''' alone breaks the layout.
    ''' </summary>
    Private Const PIXEL_BOX As Integer = 100
    ''' <summary>
    ''' Border widths are in pixels, since the pens draw directly on the bitmap.
    ''' </summary>
    Private Const BORDER_MIN As Integer = 3
    Private Const BORDER_MAX As Integer = 6

    Private Const FONT As String = "Arial Unicode MS"

    ''' <summary>
    ''' Created once when the type initialises; all callers share its pens and fonts.
    ''' </summary>
    Public Shared Instance As LDImage = New LDImage()

End Class
