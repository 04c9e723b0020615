' Writes a list of NoteData rows to a PDF file, one text line per row, after sorting the list by
' priority with OridinaNoteData. LoadRow fills a row from a semicolon-separated line. ExpPDFNote
' draws each row's ten fields at fixed horizontal positions and starts a new A4 portrait page
' whenever the vertical cursor passes its limit. Failures are shown to the user and reported as
' False.
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing
Imports PdfSharp
Imports Evnovo.Windows

Public Class ExpPDF

    Public Function ExpPDFNote(ByVal percorsoFilePdf As String, ByVal list As List(Of NoteData)) As Boolean
        Try

            ' Creo il file PDF di ritorno
            Dim doc = New PdfDocument()
            doc.Info.Title = ""
            doc.Info.Author = ""
            doc.Info.Subject = ""
            doc.Info.Keywords = ""

            ' The graphics context works in centimetres, so this font size and every coordinate
            ' below are in centimetres as well.
            Dim font As New XFont("Arial", 0.22, XFontStyleEx.Regular)
            Dim penq As New XPen(XColors.Black, 0.02)
            Dim penf As New XPen(XColors.Black, 0.06)

            '-----------------------------------------------------------------------------------------
            ' CREO IL FOGLIO PDF 
            '-----------------------------------------------------------------------------------------
            Dim page As PdfPage = Nothing
            Dim gfx As XGraphics = Nothing
            Dim creaNuovaPagina = True, cntRiga As Integer = 0
            Dim margineTop As Single = 0.8
            Dim margineLeft As Single = 0.4
            Dim DarkGainsboro As XBrush = New XSolidBrush(XColor.FromArgb(200, 200, 200))
            Dim posizioneY As Single = 0, creaNuovaPag As Boolean = True

            ' Sorts the caller's list in place, highest numeric priority first: rows with
            ' priorities 5, blank and 20 print as blank (counted as 100), then 20, then 5.
            list.Sort(New OridinaNoteData)
            Dim posY As Double = 1.5

            For Each nd As NoteData In list

                ' Pages are added only when the next row needs one, so no empty page trails the
                ' last row; an empty list adds no page at all, which PDFsharp refuses to save, so
                ' that case ends in the Catch.
                If creaNuovaPag Then
                    creaNuovaPag = False

                    page = doc.AddPage()
                    page.Size = PageSize.A4
                    page.Orientation = PageOrientation.Portrait
                    gfx = XGraphics.FromPdfPage(page, XGraphicsUnit.Centimeter)

                End If

                gfx.DrawString(nd.Priority, font, XBrushes.Black, 1, posY)
                gfx.DrawString(nd.Bib, font, XBrushes.Black, 2, posY)
                gfx.DrawString(nd.Code, font, XBrushes.Black, 3, posY)
                gfx.DrawString(nd.Iof, font, XBrushes.Black, 4, posY)
                gfx.DrawString(nd.Name, font, XBrushes.Black, 5, posY)
                gfx.DrawString(nd.Team, font, XBrushes.Black, 8.5, posY)
                gfx.DrawString(nd.Data, font, XBrushes.Black, 12.5, posY)
                gfx.DrawString(nd.Card1, font, XBrushes.Black, 14, posY)
                gfx.DrawString(nd.Card2, font, XBrushes.Black, 15, posY)
                gfx.DrawString(nd.Note, font, XBrushes.Black, 16, posY)

                ' Rows step 0.4 cm down from 1.5. The row at 27.9 is the last on a page, because
                ' the next step reaches 28.3, which gives 67 rows per page.
                posY += 0.4

                If posY > 28 Then
                    posY = 1.5
                    creaNuovaPag = True
                End If

            Next

            doc.Save(percorsoFilePdf)
            Return True

        Catch ex As Exception
            ' Errors are shown here instead of being rethrown, so the caller only sees False.
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Message_Error)
            Return False

        Finally
        End Try

    End Function



End Class


Public Class NoteData
    Public Priority As String
    Public Bib As String
    Public Code As String
    Public Iof As String
    Public Name As String
    Public Team As String
    Public Data As String
    Public Card1 As String
    Public Card2 As String
    Public Note As String

    ''' <summary>
    ''' Assigns fields in order. For "3;12;A" only Priority, Bib and Code change, the other fields
    ''' keep their earlier values, and any fields past the tenth are ignored.
    ''' </summary>
    Public Sub LoadRow(data As String)
        Dim p = data.Split(";"c)
        If p.Length > 0 Then
            Priority = p(0)
        End If
        If p.Length > 1 Then
            Bib = p(1)
        End If
        If p.Length > 2 Then
            Code = p(2)
        End If
        If p.Length > 3 Then
            Iof = p(3)
        End If
        If p.Length > 4 Then
            Name = p(4)
        End If
        If p.Length > 5 Then
            Team = p(5)
        End If
        If p.Length > 6 Then
            ' Me is needed because the parameter data hides the Data field in case-insensitive
            ' Visual Basic.
            Me.Data = p(6)
        End If
        If p.Length > 7 Then
            Card1 = p(7)
        End If
        If p.Length > 8 Then
            Card2 = p(8)
        End If
        If p.Length > 9 Then
            Note = p(9)
        End If
    End Sub
End Class
Public Class OridinaNoteData
    Implements System.Collections.Generic.IComparer(Of NoteData)

    ''' <summary>
    ''' A smaller priority returns 1 and sorts after the larger one. Equal priorities return 0, and
    ''' List.Sort is unstable, so their input order is not kept.
    ''' </summary>
    Public Function Compare(x As NoteData, y As NoteData) As Integer Implements System.Collections.Generic.IComparer(Of NoteData).Compare
        ' Bottom cases.
        If x Is Nothing Then
            Return -1
        End If

        If y Is Nothing Then
            Return 1
        End If

        If x Is y Then
            Return 0
        End If

        ' Compara
        Dim px As Integer
        ' A blank or non-numeric Priority counts as 100.
        If Integer.TryParse(x.Priority, px) = False Then
            px = 100
        End If

        Dim py As Integer
        If Integer.TryParse(y.Priority, py) = False Then
            py = 100
        End If

        If px < py Then
            Return 1
        End If

        If py < px Then
            Return -1
        End If

        Return 0

    End Function
End Class
