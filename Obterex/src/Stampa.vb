' Prints race documents: an entry receipt, a course description image, a single entry label, and
' batches of labels with one athlete per page. Each public entry point first stores its input in
' instance fields. It then creates a PrintDocument tied to one PrintPage handler and passes it to
' StartPrint or to the private StampaEtichetta, which choose the printer. The handler reads those
' fields later, while drawing in millimetres. Receipts, descriptions and label batches reuse
' DefaultPrint, and single labels reuse DefaultPrintEtichette. Once a printer has been chosen and
' direct printing is enabled, the dialog is skipped. Access goes through the shared Instance
' because the constructor is private.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Obterex.Engine.Enums
Imports Obterex.Engine
Imports Obterex.Printing
Imports System.Drawing
Imports Obterex.Symbols
Imports Obterex.Engine.Dati

Public Class Stampa

    ''' <summary>
    ''' Set by StampaRicevuta and StampaEtichetta, and reassigned by the batch handlers on every
    ''' page from Atleti(AtletaIndex).
    ''' </summary>
    Private Atleta As DatiAtleta = Nothing ' Atleta da stampare
    Private FS As FileStampa = Nothing  ' Configurazione stampa descrizione
    ''' <summary>
    ''' Printer chosen in the last accepted dialog from StartPrint. While it is Nothing the dialog
    ''' is always shown.
    ''' </summary>
    Private DefaultPrint As PrinterSettings = Nothing
    ''' <summary>
    ''' Separate remembered printer for single labels, filled only by the private StampaEtichetta,
    ''' so the label printer and the document printer are chosen independently.
    ''' </summary>
    Private DefaultPrintEtichette As PrinterSettings = Nothing
    ''' <summary>
    ''' When True, OnPrintPageEtichetta rotates the drawing by 90 degrees.
    ''' </summary>
    Private EtichettaVer As Boolean = False

    ''' <summary>
    ''' Athletes for a batch. AtletaIndex is the position of the page being drawn, and
    ''' StampaEtichette resets it to 0 before each print.
    ''' </summary>
    Private Atleti As List(Of DatiAtleta)
    Private AtletaIndex As Integer = 0
    ''' <summary>
    ''' Origin in millimetres of every batch label, passed in by the caller.
    ''' </summary>
    Private MarginX As Single
    Private MarginY As Single
    Private TipoEtichetta As TipoEtichettaDymo
    ''' <summary>
    ''' Percorso turns on printing of the athlete's course. StampaInAlto places it above the barcode
    ''' instead of at the bottom of the label.
    ''' </summary>
    Private Percorso As Boolean = False
    Private StampaInAlto As Boolean = False

    ''' <summary>
    ''' Read from the engine on every access, so each page shows the race that is current at that
    ''' moment.
    ''' </summary>
    Private ReadOnly Property Gara As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Shared Instance As New Stampa

    Public Sub StampaRicevuta(at As DatiAtleta)
        Me.Atleta = at
        Dim doc As New PrintDocument
        AddHandler doc.PrintPage, AddressOf OnPrintPageRicevuta
        StartPrint(doc)
    End Sub

    Public Sub StampaDescrizione(config As FileStampa)
        FS = config
        Dim doc As New PrintDocument
        AddHandler doc.PrintPage, AddressOf OnPrintDescrizione
        StartPrint(doc)
    End Sub

    ''' <summary>
    ''' Uses the private StampaEtichetta overload instead of StartPrint, so single labels go to
    ''' their own remembered printer.
    ''' </summary>
    Public Sub StampaEtichetta(at As DatiAtleta, verticale As Boolean)
        Me.Atleta = at
        Me.EtichettaVer = verticale
        Dim doc As New PrintDocument
        AddHandler doc.PrintPage, AddressOf OnPrintPageEtichetta
        StampaEtichetta(doc)
    End Sub

    Public Sub StampaEtichette(lista As List(Of DatiAtleta), marX As Single, marY As Single,
                               stampaPercorso As Boolean, tipo As TipoEtichettaDymo, stampaPercorsoInAlto As Boolean)
        Me.Atleti = lista
        Me.MarginX = marX
        Me.MarginY = marY
        Me.TipoEtichetta = tipo
        Me.Percorso = stampaPercorso
        Me.StampaInAlto = stampaPercorsoInAlto
        ' Without this reset, a second batch would start from the index where the previous one
        ' stopped.
        AtletaIndex = 0
        Dim doc As New PrintDocument
        ' Piccola selects the compact layout, and any other TipoEtichettaDymo selects the larger
        ' one.
        If tipo = TipoEtichettaDymo.Piccola Then
            AddHandler doc.PrintPage, AddressOf OnPrintPageEtichette
        Else
            AddHandler doc.PrintPage, AddressOf OnPrintPageEtichetteGrande
        End If

        StartPrint(doc)
    End Sub

    ' ***************************** PRIVATE SECTION

    Private Sub New()

    End Sub

    ' Start Stampa
    Private Sub StartPrint(doc As PrintDocument)
        ' The dialog appears when direct printing is off or no printer has been remembered yet.
        ' Cancelling returns before Print, so nothing is printed and the old settings stay.
        If (Not MyEngine.Instance.Opzioni.StampaDirettaTer) OrElse (DefaultPrint Is Nothing) Then
            Dim dlg As New PrintDialog
            dlg.Document = doc
            If dlg.ShowDialog() = DialogResult.OK Then
                ' Remembered for the next call, which can then print directly if the option allows
                ' it.
                DefaultPrint = dlg.PrinterSettings
            Else
                Return
            End If
        End If
        ' Applied on every path, so a job that skips the dialog still goes to the remembered
        ' printer.
        doc.PrinterSettings = DefaultPrint
        doc.Print()
    End Sub

    ' **************** RICEVUTA ISCRIZIONE
    Private Sub OnPrintPageRicevuta(sender As Object, e As PrintPageEventArgs)

        ' Every coordinate and size below is in millimetres.
        e.Graphics.PageUnit = Drawing.GraphicsUnit.Millimeter

        ' Logo loaded from the project's image file, drawn 36 by 9 mm at (20, 10), then disposed
        ' straight away.
        Dim img As New Bitmap(MyEngine.Instance.Progetto.ImmaginePdf)

        Dim fontTitleNorm As New Drawing.Font("Times New Roman", 5, FontStyle.Bold, GraphicsUnit.Millimeter)
        Dim fontNorm As New Drawing.Font("Times New Roman", 4, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontName As New Drawing.Font("Times New Roman", 3.5F, FontStyle.Bold, GraphicsUnit.Millimeter)
        Dim fontSoc As New Drawing.Font("Times New Roman", 3, FontStyle.Bold, GraphicsUnit.Millimeter)
        Dim fontSmall As New Drawing.Font("Times New Roman", 2.5F, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontFoot As New Drawing.Font("Times New Roman", 3.5F, FontStyle.Regular, GraphicsUnit.Millimeter)

        e.Graphics.DrawImage(img, 20, 10, 36, 9)
        img.Dispose()

        ' Y is an Integer, so the 2.5 mm step in the relative start branch is rounded to even.
        ' Without rentals, Y reaches 94 there and 94 + 2.5 becomes 96. With rentals it is 99 and
        ' becomes 102.
        Dim Y As Integer = 20

        ' The heading text comes from the options and is passed through LMP.T like every fixed
        ' label below.
        Dim t As String = LMP.T(MyEngine.Instance.Opzioni.IntestazioneRicevutaTer)

        e.Graphics.DrawString(t, fontTitleNorm, Brushes.Black, 10, Y)
        Y += 5
        e.Graphics.DrawString(Gara.DescrizioneGara, fontNorm, Brushes.Black, 10, Y)
        Y += 5

        e.Graphics.DrawString(LMP.T("Data:") & " " & Gara.DataGara.ToString("D"), fontNorm, Brushes.Black, 10, Y)
        Y += 5
        e.Graphics.DrawString(LMP.T("Data stampa:") & " " & Now.ToString("G"), fontNorm, Brushes.Black, 10, Y)
        Y += 5

        e.Graphics.DrawString(LMP.T("Nome:"), fontNorm, Brushes.Black, 10, Y)
        Y += 4
        e.Graphics.DrawString(Atleta.GetNome(), fontName, Brushes.Black, 10, Y)
        Y += 5
        e.Graphics.DrawString(LMP.T("Società:"), fontNorm, Brushes.Black, 10, Y)
        Y += 4
        e.Graphics.DrawString(Atleta.Societa, fontSoc, Brushes.Black, 10, Y)
        Y += 5
        e.Graphics.DrawString(LMP.T("Categoria:"), fontNorm, Brushes.Black, 10, Y)
        Y += 4
        e.Graphics.DrawString(Atleta.Categoria, fontName, Brushes.Black, 10, Y)
        Y += 5
        e.Graphics.DrawString(LMP.T("Card:"), fontNorm, Brushes.Black, 10, Y)
        Y += 4
        e.Graphics.DrawString(Atleta.CalleRo, fontName, Brushes.Black, 10, Y)
        Y += 8

        ' The entry line is always printed, and a rentals line is added only when there is
        ' something to list.
        e.Graphics.DrawString(LMP.T("- Iscrizione gara"), fontNorm, Brushes.Black, 10, Y)
        Y += 4

        ' NOLEGGI
        Dim noleggi As String = Helpers.Instance.GetDescrizioneNoleggi(Atleta)
        ' Trim makes a description made only of spaces count as empty, so no blank rentals line is
        ' drawn.
        If Trim(noleggi) <> "" Then
            e.Graphics.DrawString(LMP.T("- Noleggi: {0}", noleggi), fontNorm, Brushes.Black, 10, Y)
            Y += 5
        End If

        ' The fee is shown with two decimals, then the race currency, then the paid marker only
        ' when Pagato is True.
        e.Graphics.DrawString(String.Format("{0:F2} {1} {2}", Atleta.Quota, Gara.Valuta, IIf(Atleta.Pagato, LMP.T("(PAGATO)"), "")), fontNorm, Brushes.Black, 10, Y)
        Y += 6

        ' In absolute mode the printed start is the race start plus the athlete's offset.
        ' Otherwise the offset is printed, with the first start of the race in small type beneath
        ' it.
        If MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto Then
            e.Graphics.DrawString(String.Format("{0}: {1}", LMP.T("Partenza"), Utils.Instance.TsToString(Gara.TempoPartenza + Atleta.TempoPartenza)), fontTitleNorm, Brushes.Black, 10, Y)
        Else
            e.Graphics.DrawString(String.Format("{0}: {1}", LMP.T("Partenza"), Utils.Instance.TsToString(Atleta.TempoPartenza)), fontTitleNorm, Brushes.Black, 10, Y)
            Y += 5
            e.Graphics.DrawString(String.Format("{0}: {1}", LMP.T("Prima Partenza"), Utils.Instance.TsToString(Gara.TempoPartenza)), fontSmall, Brushes.Black, 10, Y)
            Y += 2.5
        End If

        ' The footer sits 6 mm below the last start line.
        Y += 6
        e.Graphics.DrawString(LMP.T("La Società / Comitato Organizzatore"), fontFoot, Brushes.Black, 10, Y)
        Y += 4
        e.Graphics.DrawString(Gara.Societa, fontFoot, Brushes.Black, 10, Y)

        ' Esiste una riga successiva ?
        e.HasMorePages = False
    End Sub

    ' ****************** DESCRIZIONE PERCORSO
    Private Sub OnPrintDescrizione(sender As Object, e As PrintPageEventArgs)

        e.Graphics.PageUnit = Drawing.GraphicsUnit.Millimeter

        ' The description image is built from the stored FileStampa, including the athlete's name,
        ' club, category and start offset.
        Dim Img = LDImage.Instance.CreaImmagine(FS.Points, FS.ListType, FS.Description, FS.Atleta.Categoria,
                                                FS.Length, FS.Climb, True, FS.Atleta.NomeCompleto, FS.Atleta.SocietaEx,
                                                Utils.Instance.TsToString(FS.Atleta.TempoPartenza), False)

        ' Height that keeps the image's aspect ratio at a width of 48 mm. For example, an 800 by
        ' 600 pixel image gives 48 * 600 / 800 = 36 mm.
        Dim h As Single = 48 * Img.Height / Img.Width

        e.Graphics.DrawImage(Img, 16, 5, 48, h)
        Using pn As New Pen(Color.Black, 0.5F)
            ' Border drawn over the exact image rectangle with a 0.5 mm pen.
            e.Graphics.DrawRectangle(pn, 16, 5, 48, h)
        End Using
        Img.Dispose()

        ' No unit is given, so the size 7 is in points while positions stay in millimetres. At Y =
        ' h + 5 the footer starts at the image's bottom edge.
        Dim fontPiede As New Drawing.Font("Arial", 7)
        e.Graphics.DrawString(PIE_PAGINA_STAMPA, fontPiede, Brushes.Black, 16, h + 5)
        fontPiede.Dispose()

        ' Esiste una riga successiva ?
        e.HasMorePages = False
    End Sub

    ' *************************************
    ' ************* ETICHETTA ISCRIZIONE  *
    ' *************************************

    Private Sub StampaEtichetta(doc As PrintDocument)
        ' Same rule as StartPrint, but it reads and stores DefaultPrintEtichette.
        If (Not MyEngine.Instance.Opzioni.StampaDirettaTer) OrElse (DefaultPrintEtichette Is Nothing) Then
            Dim dlg As New PrintDialog
            dlg.Document = doc
            If dlg.ShowDialog() = DialogResult.OK Then
                DefaultPrintEtichette = dlg.PrinterSettings
            Else
                Return
            End If
        End If
        doc.PrinterSettings = DefaultPrintEtichette
        doc.Print()
    End Sub

    Private Sub OnPrintPageEtichetta(sender As Object, e As PrintPageEventArgs)

        e.Graphics.PageUnit = Drawing.GraphicsUnit.Millimeter

        ' FONT
        Dim fontNorm As New Drawing.Font("Times New Roman", 4, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontName As New Drawing.Font("Times New Roman", 3.5F, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontSoc As New Drawing.Font("Times New Roman", 2F, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontCat As New Drawing.Font("Times New Roman", 4, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontBar As New Drawing.Font("3 of 9 Barcode", 6, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontPart As New Drawing.Font("Times New Roman", 4, FontStyle.Regular, GraphicsUnit.Millimeter)

        ' etichette
        Dim X As Single = 5
        Dim Y As Single = 5
        ' After a 90 degree rotation a point (X, Y) lands on the page at (-Y, X). Y = -20
        ' therefore starts 20 mm from the left edge, the text runs down the page, and each Y
        ' increase moves the next line leftwards.
        If EtichettaVer Then
            e.Graphics.RotateTransform(90)
            X = 0
            Y = -20
        End If

        ' The asterisks are the start and stop characters of the 3 of 9 barcode font. D4 pads the
        ' bib number, for example 57 gives *0057*. The plain number is drawn 28 mm to the right of
        ' it.
        e.Graphics.DrawString(String.Format("*{0:D4}*", Atleta.Pettorale), fontBar, Brushes.Black, X, Y)
        e.Graphics.DrawString(String.Format("{0:D4}", Atleta.Pettorale), fontNorm, Brushes.Black, X + 28, Y)

        Y += 5

        e.Graphics.DrawString(Atleta.GetNome(), fontName, Brushes.Black, X, Y)

        Y += 4
        ' The club code is padded to four digits in front of the club name, in small type.
        e.Graphics.DrawString(String.Format("{0:D4} - {1}", Atleta.CodiceSocieta, Atleta.Societa), fontSoc, Brushes.Black, X, Y)
        Y += 2

        e.Graphics.DrawString(Atleta.Categoria, fontCat, Brushes.Black, X, Y)

        ' The start time goes on the category line, 25 mm to the right. Absolute mode adds the
        ' race start to the athlete's offset.
        If MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto Then
            e.Graphics.DrawString(Utils.Instance.TsToString(Atleta.TempoPartenza + Gara.TempoPartenza), fontPart, Brushes.Black, X + 25, Y)
        Else
            e.Graphics.DrawString(Utils.Instance.TsToString(Atleta.TempoPartenza), fontPart, Brushes.Black, X + 25, Y)
        End If

        e.HasMorePages = False
    End Sub

    ' *************************************
    ' ************* ETICHETTE ISCRIZIONE  *
    ' *************************************

    Private Sub OnPrintPageEtichette(sender As Object, e As PrintPageEventArgs)

        e.Graphics.PageUnit = Drawing.GraphicsUnit.Millimeter

        ' atleta corrente
        Atleta = Atleti(AtletaIndex)

        ' FONT
        Dim fontPett As New Drawing.Font("Times New Roman", 4, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontNorm As New Drawing.Font("Times New Roman", 3.5F, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontSoc As New Drawing.Font("Times New Roman", 2F, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontAss As New Drawing.Font("Times New Roman", 2.5F, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontCat As New Drawing.Font("Times New Roman", 4, FontStyle.Regular, GraphicsUnit.Millimeter)

        Dim fontPart As New Drawing.Font("Times New Roman", 3, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontBar As New Drawing.Font("3 of 9 Barcode", 6, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontPartD As New Drawing.Font("Times New Roman", 4, FontStyle.Regular, GraphicsUnit.Millimeter)

        ' etichette
        Dim X As Single = MarginX
        Dim Y As Single = MarginY

        ' Printing the course on top pushes the rest of the label down 4 mm.
        If Me.Percorso AndAlso Me.StampaInAlto Then
            e.Graphics.DrawString(String.Format("{0}", Atleta.Percorso), fontPart, Brushes.Black, X, Y)
            Y += 4
        End If

        ' The barcode encodes Pettorale, while the readable number beside it comes from
        ' GetPettorale(Gara).
        e.Graphics.DrawString(String.Format("*{0:D4}*", Atleta.Pettorale), fontBar, Brushes.Black, X, Y)
        e.Graphics.DrawString(String.Format("{0:D4}", Atleta.GetPettorale(Gara)), fontPett, Brushes.Black, X + 28, Y)

        Y += 5

        e.Graphics.DrawString(Atleta.GetNome(), fontNorm, Brushes.Black, X, Y)

        Y += 4
        e.Graphics.DrawString(String.Format("{0:D4} - {1}", Atleta.CodiceSocieta, Atleta.Societa), fontSoc, Brushes.Black, X, Y)
        Y += 2
        e.Graphics.DrawString(String.Format("{0}", Atleta.CalleRo), fontAss, Brushes.Black, X, Y)
        Y += 3

        e.Graphics.DrawString(Atleta.Categoria, fontCat, Brushes.Black, X, Y)
        If MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto Then
            e.Graphics.DrawString(Utils.Instance.TsToString(Atleta.TempoPartenza + Gara.TempoPartenza), fontPartD, Brushes.Black, X + 25, Y)
        Else
            e.Graphics.DrawString(Utils.Instance.TsToString(Atleta.TempoPartenza), fontPartD, Brushes.Black, X + 25, Y)
        End If

        Y += 3

        ' The bottom position is used only when the course is requested and not already printed on
        ' top.
        If Me.Percorso AndAlso Me.StampaInAlto = False Then
            e.Graphics.DrawString(String.Format("{0}", Atleta.Percorso), fontPart, Brushes.Black, X, Y)

        End If


        ' These fonts are created anew on every page, so they are disposed here to release them
        ' before the next page.
        fontPett.Dispose()
        fontNorm.Dispose()
        fontSoc.Dispose()
        fontAss.Dispose()
        fontCat.Dispose()
        fontPart.Dispose()
        fontBar.Dispose()
        fontPartD.Dispose()

        ' Moving the index forward and setting HasMorePages makes the PrintDocument raise
        ' PrintPage again. With three athletes, pages are drawn for indexes 0, 1 and 2, and then
        ' printing stops.
        AtletaIndex += 1
        If AtletaIndex < Atleti.Count Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If
    End Sub

    ''' <summary>
    ''' Same flow as OnPrintPageEtichette, with larger fonts and wider spacing.
    ''' </summary>
    Private Sub OnPrintPageEtichetteGrande(sender As Object, e As PrintPageEventArgs)

        e.Graphics.PageUnit = Drawing.GraphicsUnit.Millimeter

        ' atleta corrente
        Atleta = Atleti(AtletaIndex)

        ' FONT
        Dim fontPett As New Drawing.Font("Times New Roman", 5, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontNorm As New Drawing.Font("Times New Roman", 4.5F, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontSoc As New Drawing.Font("Times New Roman", 2.5F, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontAss As New Drawing.Font("Times New Roman", 3, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontCat As New Drawing.Font("Times New Roman", 5, FontStyle.Regular, GraphicsUnit.Millimeter)

        Dim fontPart As New Drawing.Font("Times New Roman", 4, FontStyle.Regular, GraphicsUnit.Millimeter)

        Dim fontBar As New Drawing.Font("3 of 9 Barcode", 7, FontStyle.Regular, GraphicsUnit.Millimeter)
        Dim fontPartD As New Drawing.Font("Times New Roman", 5, FontStyle.Regular, GraphicsUnit.Millimeter)

        ' etichette
        Dim X As Single = MarginX
        Dim Y As Single = MarginY

        If Me.Percorso AndAlso Me.StampaInAlto Then
            e.Graphics.DrawString(String.Format("{0}", Atleta.Percorso), fontPart, Brushes.Black, X, Y)
            Y += 4
        End If

        e.Graphics.DrawString(String.Format("*{0:D4}*", Atleta.Pettorale), fontBar, Brushes.Black, X, Y)
        e.Graphics.DrawString(String.Format("{0:D4}", Atleta.GetPettorale(Gara)), fontPett, Brushes.Black, X + 28, Y)

        Y += 6

        e.Graphics.DrawString(Atleta.GetNome(), fontNorm, Brushes.Black, X, Y)

        Y += 5
        e.Graphics.DrawString(String.Format("{0:D4} - {1}", Atleta.CodiceSocieta, Atleta.Societa), fontSoc, Brushes.Black, X, Y)
        Y += 3
        e.Graphics.DrawString(String.Format("{0}", Atleta.CalleRo), fontAss, Brushes.Black, X, Y)
        Y += 4

        ' In this layout a bottom course is appended in brackets to the category on the same line,
        ' in place of a separate line.
        If Me.Percorso AndAlso Me.StampaInAlto = False Then
            e.Graphics.DrawString(String.Format("{0} ({1})", Atleta.Categoria, Atleta.Percorso), fontPart, Brushes.Black, X, Y)
        Else
            e.Graphics.DrawString(Atleta.Categoria, fontCat, Brushes.Black, X, Y)
        End If


        ' The start time sits 45 mm to the right so it clears the longer category text.
        If MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto Then
            e.Graphics.DrawString(Utils.Instance.TsToString(Atleta.TempoPartenza + Gara.TempoPartenza), fontPartD, Brushes.Black, X + 45, Y)
        Else
            e.Graphics.DrawString(Utils.Instance.TsToString(Atleta.TempoPartenza), fontPartD, Brushes.Black, X + 45, Y)
        End If
        Y += 4

        fontPett.Dispose()
        fontNorm.Dispose()
        fontSoc.Dispose()
        fontAss.Dispose()
        fontCat.Dispose()
        fontPart.Dispose()
        fontBar.Dispose()
        fontPartD.Dispose()

        ' Each call prints one athlete, and the last one ends the document.
        AtletaIndex += 1

        If AtletaIndex < Atleti.Count Then
            e.HasMorePages = True
        Else
            e.HasMorePages = False
        End If

    End Sub

End Class
