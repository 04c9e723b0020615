' Draws the recurring pieces of printed pages through the VB6-compatible Printer object: headers
' in standard, older and compact layouts, footers, birthday and MVP badges, a free-text message
' block, and text placed centered, right-aligned or cut to width. Every routine sets the printer's
' shared CurrentX, CurrentY and font properties before each Print, so the cursor and font one
' routine leaves behind are what the caller's next output uses. Images are drawn inside On Error
' Resume Next blocks, so a failing image does not stop the text. The alignment helpers measure
' with TextWidth under the current font, which must be set before calling them.
Imports Obterex.Engine.My.Resources
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Funzioni
Imports System.Drawing.Printing

Module Stampa

    ''' <summary>
    ''' Counts the rows needed when intNumeroPunti+1 cells are laid out ten per row; for example, 15
    ''' points give 16 cells and 2 rows. Only 0 to 39 points produce a count, while a negative count
    ''' or 40 or more points return 0.
    ''' </summary>
    Public Function GetNumeroRighe(ByVal intNumeroPunti As Integer) As Integer
        Dim intNumeroRighe As Short = 0
        If intNumeroPunti + 1 > 0 And intNumeroPunti + 1 <= 10 Then intNumeroRighe = 1
        If intNumeroPunti + 1 > 10 And intNumeroPunti + 1 <= 20 Then intNumeroRighe = 2
        If intNumeroPunti + 1 > 20 And intNumeroPunti + 1 <= 30 Then intNumeroRighe = 3
        If intNumeroPunti + 1 > 30 And intNumeroPunti + 1 <= 40 Then intNumeroRighe = 4
        Return intNumeroRighe
    End Function

    ''' <summary>
    ''' Older header layout: a larger title at y 15, race name and date on one line, the print
    ''' timestamp, a rule at y 30 and the logo at the top right.
    ''' </summary>
    Sub StampaIntestazioneOld(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal gara As DatiGara, logo As Image)
        printer.FontSize = 14
        printer.FontName = "Arial"
        printer.CurrentX = 10
        printer.CurrentY = 15
        printer.Print(FrmMain.Impostazioni.Traduci("INTERTEMPI"))
        printer.FontSize = 12

        printer.CurrentX = 10
        printer.CurrentY = 20
        If Not gara Is Nothing Then
            printer.Print(gara.DescrizioneGara & "    Data: " & Microsoft.VisualBasic.Compatibility.VB6.Format(gara.DataGara, "dd mmmm yyyy"))
        End If
        printer.CurrentX = 10
        printer.CurrentY = 24
        printer.Print("Stampa: " & Now.ToString("G"))
        printer.Line(10, 30, printer.ScaleWidth - 10, 30)

        ' se il logo c'è lo stampo
        On Error Resume Next
        ' Errors from drawing the logo are ignored; On Error GoTo 0 then restores normal error
        ' raising for the rest of the sub.
        If Not logo Is Nothing Then
            printer.PaintPicture(logo, 160, 15, 36, 9)
        End If
        On Error GoTo 0
    End Sub

    Sub StampaIntestazione(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal gara As DatiGara, logo As Image)
        printer.FontSize = 10
        printer.FontName = "Arial"
        printer.CurrentX = 10
        printer.CurrentY = 10
        printer.Print(FrmMain.Impostazioni.Traduci("INTERTEMPI"))
        printer.FontSize = 12

        printer.CurrentX = 10
        printer.CurrentY = 13
        If Not gara Is Nothing Then
            printer.FontBold = True
            ' The race name is blue only when the StampaColori setting is on. The colour is reset
            ' to black right after, so later text is not tinted.
            printer.ForeColor = System.Drawing.ColorTranslator.ToOle(IIf(FrmMain.Impostazioni.StampaColori, Color.Blue, Color.Black))
            printer.Print(gara.DescrizioneGara)
            printer.FontBold = False
            printer.ForeColor = System.Drawing.ColorTranslator.ToOle(Color.Black)
            printer.CurrentX = 10
            printer.FontSize = 7
            printer.Print($"{FrmMain.Impostazioni.Traduci("Data")}: {Microsoft.VisualBasic.Compatibility.VB6.Format(gara.DataGara, "dd mmmm yyyy")}")
        End If

        ' The rule runs across the page, leaving 10 units at each side, below the title block.
        printer.Line(10, 21, printer.ScaleWidth - 10, 21)

        printer.CurrentX = 26
        printer.CurrentY = 21
        printer.FontSize = 5
        printer.FontItalic = True
        ' The timestamp is right-aligned to end 12 units before the right edge, just under the
        ' rule; italics are switched off again afterward.
        StampaRigaDestra(printer, $"{FrmMain.Impostazioni.Traduci("Stampa")}: {Now.ToString("G")}", printer.ScaleWidth - 12)
        printer.FontItalic = False

        ' se il logo c'è lo stampo
        On Error Resume Next
        If Not logo Is Nothing Then
            printer.PaintPicture(logo, 160, 10, 36, 9)
        End If
        On Error GoTo 0
    End Sub

    Sub StampaIntestazioneMini(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal gara As DatiGara, logo As Image)
        ' icona holds how far the title must move down to clear the image above it: 31 for the
        ' 30-unit Deaflympics image, 11 for the 9-unit-high logo, and 0 when neither is drawn.
        Dim icona As Integer = 0

        ' provo a stampare la coppa
        On Error Resume Next
        If FrmMain.Impostazioni.Deaflympics Then
            printer.PaintPicture(FrmMain.imgDeaflympics, 5, 5, 30, 30)
            icona = 31
        Else
            ' se il logo c'è lo stampo
            If Not logo Is Nothing Then
                printer.PaintPicture(logo, 5, 5, 36, 9)
                icona = 11
            End If
        End If
        On Error GoTo 0

        printer.FontSize = 9
        printer.FontName = "Arial"
        printer.CurrentX = 5
        printer.CurrentY = 5 + icona
        printer.Print(FrmMain.Impostazioni.Traduci("INTERTEMPI"))
        printer.FontSize = 8

        printer.CurrentX = 5
        ' Name and date follow wherever the title left the cursor, since no CurrentY is set here.
        If Not gara Is Nothing Then
            printer.FontBold = True
            printer.Print(gara.DescrizioneGara)
            printer.CurrentX = 5
            printer.FontBold = False
            printer.FontSize = 7
            printer.FontItalic = True
            printer.Print($"{FrmMain.Impostazioni.Traduci("Data")}: {Microsoft.VisualBasic.Compatibility.VB6.Format(gara.DataGara, "dd mmmm yyyy")}")
            printer.FontItalic = False
        End If
    End Sub

    Sub StampaMvp(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal x As Integer, ByVal y As Integer)
        Dim icona As Integer = 0

        ' Because errors are ignored, CurrentY still advances by 11 even if the image cannot be
        ' loaded or drawn.
        On Error Resume Next
        Dim img As Image = Evnovo.Image.ImgLib.GetResImage(GetType(FrmMain).Assembly, "callero.MVP.bmp")
        printer.PaintPicture(img, x, y, 30, 9.8)
        icona += 11
        On Error GoTo 0
        printer.CurrentY += icona
    End Sub

    Sub StampaCompleanno(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal atleta As Obterex.Engine.Dati.DatiAtleta, ByVal x As Integer, ByVal y As Integer)
        If atleta Is Nothing Then Exit Sub
        Dim img As Image

        ' Printed only on the birthday itself: same day and month as today but not in the birth
        ' year, and never for a 1 January date.
        Dim dtNow = Date.Now
        If atleta.Data.Year = dtNow.Year Then Exit Sub
        If (atleta.Data.Day <> dtNow.Day) OrElse (atleta.Data.Month <> dtNow.Month) Then Exit Sub
        If (atleta.Data.Day = 1) AndAlso (atleta.Data.Month = 1) Then Exit Sub

        Dim icona As Integer = 0

        ' provo a stampare il pacchetto regalo
        On Error Resume Next
        img = Evnovo.Image.ImgLib.GetResImage(GetType(FrmMain).Assembly, "callero.Regalo.png")
        printer.PaintPicture(img, x, y, 15, 15)
        icona += 15
        printer.FontSize = 15
        printer.CurrentX = x + 20
        printer.CurrentY = y + 5
        printer.Print("Buon Compleanno!")
        printer.Print()
        On Error GoTo 0
        ' The cursor ends 15 units below y, the image height, regardless of where the greeting
        ' text left it.
        printer.CurrentY = y + icona
    End Sub

    Sub StampaPieDiPaginaOld(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, Optional ByRef intPage As Short = 0)
        printer.FontSize = 8
        printer.FontItalic = True
        printer.CurrentX = 15
        ' Placed relative to half of ScaleHeight; the page number is added only for a positive
        ' intPage.
        printer.CurrentY = printer.ScaleHeight / 2 - 20

        printer.Write("Obterex SI-Card 2.5.3 © 2007-2017 Example Soft - http://www.examplesoft.example") ' NOTRANSLATE
        printer.FontSize = 12
        printer.CurrentX = printer.ScaleWidth - 20
        printer.CurrentY = printer.ScaleHeight / 2 - 20
        If intPage > 0 Then
            printer.Print("Pag." & Str(intPage))
        End If
        printer.FontItalic = False
    End Sub

    Sub StampaPieDiPaginaMini(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer)
        printer.FontSize = 6
        printer.CurrentX = 5
        printer.Print("Stampa: " & Now.ToString("G")) ' NOTRANSLATE
        ' A blank Print at size 3 acts as a small vertical gap between the timestamp and the
        ' credit lines.
        printer.FontSize = 3
        printer.Print()
        printer.FontSize = 7
        printer.FontItalic = True
        printer.CurrentX = 5
        ' The credit lines are left out only when the Deaflympics setting is on and the current
        ' UTC year is not past a fixed year.
        If Not FrmMain.Impostazioni.Deaflympics Or Date.UtcNow.Year > 2017 Then
            printer.Print("Obterex SI-Card 2.5.3 © 2007-2017 Example Soft") ' NOTRANSLATE
            printer.CurrentX = 5
            printer.Print("http://www.examplesoft.example") ' NOTRANSLATE
        End If
        printer.FontSize = 7
        printer.FontItalic = False
    End Sub

    Sub StampaPieDiPagina(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer)
        ' Positions the footer at half of ScaleHeight minus 10, prints the credit line and a blank
        ' line, then leaves the font at 7-point non-italic.
        printer.CurrentY = printer.ScaleHeight / 2 - 10
        printer.FontSize = 7
        printer.FontItalic = True
        printer.CurrentX = 15

        printer.Print("Obterex SI-Card 2.5.3 © 2007-2017 Example Soft   http://www.examplesoft.example") ' NOTRANSLATE

        printer.CurrentX = 15
        printer.Print()
        printer.FontSize = 7
        printer.FontItalic = False
    End Sub

    Sub StampaMessaggio(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal x As Integer, ByVal text As String, ByVal size As Single, ByVal fontname As String, ByVal style As System.Drawing.FontStyle)

        ' stampo la riga vuota
        printer.Print()

        printer.FontSize = size
        printer.FontName = fontname
        ' Italic and bold are read from the FontStyle flags; other styles such as underline are
        ' not applied.
        printer.FontItalic = (style And FontStyle.Italic) = FontStyle.Italic
        printer.FontBold = (style And FontStyle.Bold) = FontStyle.Bold

        ' Shifting ScaleLeft to -x makes CurrentX 0 fall at x, so the text starts there. The old
        ' ScaleLeft is restored afterward; otherwise every later coordinate on the page would stay
        ' offset by x.
        Dim scale As Single = printer.ScaleLeft
        printer.ScaleLeft = -x
        printer.CurrentX = 0

        printer.Print(text)

        printer.ScaleLeft = scale
        ' The font is reset to plain 8-point Arial for whatever prints next.
        printer.FontSize = 8
        printer.FontName = "Arial"
        printer.FontItalic = False
        printer.FontBold = False
        ' stampo la riga vuota
        printer.Print()
    End Sub

    Sub StampaRigaCentro(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal strTemp As String, ByVal intStart As Short, ByVal intLunghezza As Short)
        printer.CurrentX = StartPosition(printer, strTemp, intStart, intLunghezza)
        printer.Print(strTemp)
    End Sub

    Public Function StartPosition(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal strTemp As String, ByVal intStart As Short, ByVal intLunghezza As Short) As Short
        ' Centers text in a span as start + (span - text width)/2, truncated by Int. For example,
        ' start 10, span 100 and width 40 give 40. Text wider than the span gives a negative
        ' margin and starts left of intStart.
        Dim intMargine As Short = Int((intLunghezza - printer.TextWidth(strTemp)) / 2)
        Return intStart + intMargine
    End Function

    Public Sub StampaRigaDestra(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal testo As String, ByVal xStop As Short)
        ' The text ends exactly at xStop, measured in the current font.
        printer.CurrentX = xStop - printer.TextWidth(testo)
        printer.Print(testo)
    End Sub

    Sub StampaRigaCentroSingle(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal strTemp As String, ByVal intStart As Single, ByVal intLunghezza As Short)
        printer.CurrentX = StartPositionSingle(printer, strTemp, intStart, intLunghezza)
        printer.Print(strTemp)
    End Sub

    Function StartPositionSingle(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal strTemp As String, ByVal intStart As Single, ByVal intLunghezza As Short) As Single
        ' Same centering as StartPosition but without Int truncation or a Short result, keeping
        ' fractional positions.
        Dim intMargine As Single = (intLunghezza - printer.TextWidth(strTemp)) / 2
        Return intStart + intMargine
    End Function

    Public Function TroncaStringa(ByVal printer As Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6.Printer, ByVal strTemp As String, ByVal intLunghezza As Short) As String
        Dim intLen As Short

        intLen = Len(strTemp)
        ' Drops characters from the end one at a time until the prefix is narrower than
        ' intLunghezza. If even one character is too wide, the result is empty. Width depends on
        ' the current font.
        If printer.TextWidth(Left(strTemp, intLen)) >= intLunghezza Then
            Do While printer.TextWidth(Left(strTemp, intLen)) >= intLunghezza
                intLen = intLen - 1
            Loop
        End If

        Return Left(strTemp, intLen)
    End Function

End Module
