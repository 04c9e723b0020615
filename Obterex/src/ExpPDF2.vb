Imports System.IO
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' The further PDF prints (cards and labels of relays and Trail-O, envelopes with club logos, QR
''' sheet, collectible controls, jury, extended Trail-O results), drawn with clsPDFCreator in the
''' layout of ExpPDF.
''' </summary>
Public Class ExpPDF2

    Public Shared Instance As New ExpPDF2

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub New()
    End Sub

#Region "Pagina"

    ''' <summary>
    ''' Starts the file and its first page (with page number and header when titolo is given);
    ''' False when the file cannot be written.
    ''' </summary>
    Private Function Inizia(doc As clsPDFCreator, file As String, titolo As String, Optional intestazione As Boolean = True) As Boolean
        If Not PDF.InizializzaPDF(doc, file, titolo) Then Return False
        PDF.SetFontsImmagini(doc)
        doc.BeginPage()
        If intestazione Then Testata(doc, titolo)
        Return True
    End Function

    Private Sub Testata(doc As clsPDFCreator, titolo As String)
        PDF.AggiungiNumeroPagina(doc)
        PDF.AggiungiIntestazione(doc, titolo, Gara, Now)
    End Sub

    Private Sub Chiudi(doc As clsPDFCreator, Optional fondo As Boolean = True)
        doc.EndPage()
        If fondo Then PDF.AggiungiFondoPagina(doc)
        doc.ClosePDFFile()
    End Sub

    ''' <summary>
    ''' Moves y down a row; under 2 cm it goes on with a new page with its header.
    ''' </summary>
    Private Sub Avanza(doc As clsPDFCreator, ByRef y As Single, titolo As String, Optional passo As Single = 0.4)
        y -= passo
        If y >= 2 Then Return
        doc.EndPage()
        doc.BeginPage()
        Testata(doc, titolo)
        y = PDF.GetInizioY
    End Sub

    Private Sub Scrivi(doc As clsPDFCreator, x As Single, y As Single, testo As String, Optional size As Single = 10, Optional font As String = "Fnt1",
                       Optional align As clsPDFCreator.pdfTextAlign = clsPDFCreator.pdfTextAlign.pdfAlignLeft)
        doc.DrawText(x, y, testo, font, size, align, 0)
    End Sub

    Private Sub Box(doc As clsPDFCreator, x As Single, y As Single, w As Single, h As Single)
        doc.SetLineWidth(0.02)
        doc.SetColorStroke(RGB(0, 0, 0))
        doc.Rectangle(x, y, w, h, clsPDFCreator.pdfPathOptions.Stroked)
    End Sub

    Private Function TempoPartenza(atleta As DatiAtleta) As String
        Dim t = atleta.TempoPartenza
        If MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto Then t += Gara.TempoPartenza
        Return Engine.Utils.Instance.TsToString(t)
    End Function

#End Region

#Region "Etichette e cartellini"

    ''' <summary>
    ''' Labels of the relay runners, 3 x 8 a page (7 x 3.7 cm): team number and leg, name, team
    ''' and category.
    ''' </summary>
    Public Function ExpPDFEtichetteStaffetta(file As String, atleti As List(Of DatiAtleta)) As Boolean
        Dim doc As New clsPDFCreator
        If Not Inizia(doc, file, LMP.T("Etichette"), False) Then Return False
        Dim n = 0
        For Each atl In atleti
            If n = 24 Then
                doc.EndPage()
                doc.BeginPage()
                n = 0
            End If
            Dim x As Single = (n Mod 3) * 7 + 0.4, y As Single = 29.7 - 0.9 - (n \ 3) * 3.7
            Scrivi(doc, x, y - 0.7, String.Format("{0}  -  {1} {2}", atl.GetPettorale(Gara), LMP.T("Frazione"), atl.Frazione), 14, "Fnt6")
            Scrivi(doc, x, y - 1.4, PDF.TroncaStringa(doc, atl.GetNome(), "Fnt1", 11, 6.4), 11)
            Scrivi(doc, x, y - 2, PDF.TroncaStringa(doc, atl.Societa, "Fnt1", 9, 6.4), 9)
            Scrivi(doc, x, y - 2.6, atl.Categoria & "   " & atl.CalleRo, 9)
            n += 1
        Next
        Chiudi(doc, False)
        Return True
    End Function

    ''' <summary>
    ''' Trail-O answer cards, three a page: the athlete (or blank lines when atleti is Nothing), his
    ''' category or course, and a box for the answer at each control of his course.
    ''' </summary>
    Public Function ExpPDFCartellinoTrail(file As String, atleti As List(Of DatiAtleta), categoria As Boolean, gss As Boolean) As Boolean
        Dim doc As New clsPDFCreator
        If Not Inizia(doc, file, LMP.T("Cartellino"), False) Then Return False
        Dim lista As IEnumerable(Of DatiAtleta) = If(atleti, New List(Of DatiAtleta) From {Nothing})
        Dim n = 0
        For Each atl In lista
            If n = 3 Then
                doc.EndPage()
                doc.BeginPage()
                n = 0
            End If
            Cartellino(doc, atl, 29.7 - n * 9.9, categoria, gss)
            n += 1
        Next
        Chiudi(doc, False)
        Return True
    End Function

    ''' <summary>
    ''' School (GSS) Trail-O cards: with no athletes one blank card to fill in by hand.
    ''' </summary>
    Public Function ExpPDFCartellinoTrailGSS(file As String, Optional atleti As List(Of DatiAtleta) = Nothing) As Boolean
        Return ExpPDFCartellinoTrail(file, atleti, True, True)
    End Function

    Private Sub Cartellino(doc As clsPDFCreator, atl As DatiAtleta, cima As Single, categoria As Boolean, gss As Boolean)
        Box(doc, 1, cima - 9.4, 19, 8.9)
        Scrivi(doc, 1.4, cima - 1.2, Gara.DescrizioneGara, 12, "Fnt6")
        Dim p As DatiPercorso = If(atl Is Nothing, Nothing, Gara.GetPercorso(atl))
        If atl Is Nothing Then
            Scrivi(doc, 1.4, cima - 2.2, LMP.T("Nome") & " ____________________________   " & LMP.T("Pett.") & " ________", 11)
            Scrivi(doc, 1.4, cima - 3, IIf(gss, LMP.T("Scuola"), LMP.T("Società")) & " __________________________   " & LMP.T("Categoria") & " ________", 11)
        Else
            Scrivi(doc, 1.4, cima - 2.2, atl.GetPettorale(Gara) & "  " & atl.GetNome(), 14, "Fnt6")
            Scrivi(doc, 1.4, cima - 3, atl.Societa, 11)
            Scrivi(doc, 19.6, cima - 2.2, If(categoria OrElse p Is Nothing, atl.Categoria, p.Nome), 14, "Fnt6", clsPDFCreator.pdfTextAlign.pdfAlignRight)
        End If
        Dim punti = If(p Is Nothing, 10, p.NumeroPunti)
        For i = 0 To punti - 1
            Dim x As Single = 1.4 + (i Mod 12) * 1.5, y As Single = cima - 4.6 - (i \ 12) * 1.6
            Scrivi(doc, x + 0.65, y + 0.15, If(p Is Nothing, (i + 1).ToString, p.SequenzaPunti(i).ToString), 8, "Fnt1", clsPDFCreator.pdfTextAlign.pdfCenter)
            Box(doc, x, y - 1, 1.3, 1)
        Next
    End Sub

    ''' <summary>
    ''' Start cards in format 4 (four a page): bib, name, club, category, card and start time, with
    ''' the bib's QR code and the control codes of the course when asked; the athletes chosen as in
    ''' ExpPDF.StampaEtichette.
    ''' </summary>
    Public Function ExpPDFCartellinoFormato4(file As String, stampaQR As Boolean, codiceLanterne As Boolean, modalita As TipoModalitaEtichetta,
                                             societa As DatiSocieta, pettoraleMin As Object, pettoraleMax As Short, categoria As DatiCategoria) As Boolean
        Dim doc As New clsPDFCreator
        If Not Inizia(doc, file, LMP.T("Cartellino"), False) Then Return False
        Dim n = 0
        For Each atl In Gara.Atleti.Values.Where(Function(a) Scelto(a, modalita, societa, pettoraleMin, pettoraleMax, categoria)).OrderBy(Function(a) a.Pettorale)
            If n = 4 Then
                doc.EndPage()
                doc.BeginPage()
                n = 0
            End If
            Dim x As Single = (n Mod 2) * 10.5 + 0.5, cima As Single = 29.2 - (n \ 2) * 14.6
            Box(doc, x, cima - 14, 9.5, 14)
            Scrivi(doc, x + 4.75, cima - 2.5, atl.GetPettorale(Gara), 40, "Fnt6", clsPDFCreator.pdfTextAlign.pdfCenter)
            Scrivi(doc, x + 0.4, cima - 4, PDF.TroncaStringa(doc, atl.GetNome(), "Fnt6", 14, 8.7), 14, "Fnt6")
            Scrivi(doc, x + 0.4, cima - 4.8, PDF.TroncaStringa(doc, atl.Societa, 8.7))
            Scrivi(doc, x + 0.4, cima - 5.6, LMP.T("Categoria") & ": " & atl.Categoria & "   " & LMP.T("Si-Card") & ": " & atl.CalleRo)
            Scrivi(doc, x + 0.4, cima - 6.6, LMP.T("Part: {0}", TempoPartenza(atl)), 16, "Fnt6")
            If stampaQR Then
                PDF.CaricaQR(doc, atl.Pettorale)
                doc.DrawImg("QR" & atl.Pettorale, x + 6.3, cima - 7.3, 2.8, 2.8)
            End If
            Dim p = Gara.GetPercorso(atl)
            If codiceLanterne AndAlso p IsNot Nothing Then
                Dim codici = String.Join(" - ", p.SequenzaPunti.Take(p.NumeroPunti))
                Scrivi(doc, x + 0.4, cima - 11, p.Nome, 9, "Fnt6")
                Scrivi(doc, x + 0.4, cima - 11.5, PDF.TroncaStringa(doc, codici, "Fnt1", 8, 8.7), 8)
            End If
            n += 1
        Next
        Chiudi(doc, False)
        Return True
    End Function

    Private Function Scelto(a As DatiAtleta, modalita As TipoModalitaEtichetta, societa As DatiSocieta, min As Object, max As Short, categoria As DatiCategoria) As Boolean
        Select Case modalita
            Case TipoModalitaEtichetta.Societa : Return societa IsNot Nothing AndAlso a.CodiceSocieta = societa.Codice AndAlso a.NazioneSocieta = societa.Nazione
            Case TipoModalitaEtichetta.Pettorali : Return min IsNot Nothing AndAlso a.Pettorale >= CInt(min) AndAlso a.Pettorale <= max
            Case TipoModalitaEtichetta.Categoria : Return categoria IsNot Nothing AndAlso a.Categoria = categoria.Nome
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Club envelopes three a page as ExpPDF.ExpPDFBusteSocieta, with the club's logo (a file named
    ''' after the club code in the Loghi folder) beside the code.
    ''' </summary>
    Public Function ExpPDFBusteSocietaLoghi(file As String, totale As Boolean, stampaNazione As Boolean, ordineTaglierina As Boolean) As Boolean
        Dim doc As New clsPDFCreator
        If Not Inizia(doc, file, LMP.T("Buste"), False) Then Return False
        Dim cartella = Path.Combine(MyEngine.Instance.CartellaDati, "Loghi")
        Dim societa = ExpPDF.GetSocietaIscritte(Gara, ordineTaglierina)
        Dim n = 0
        For Each soc In societa
            If n = 3 Then
                doc.EndPage()
                doc.BeginPage()
                n = 0
            End If
            Dim base As Single = 29.7 - n * 9.9
            Dim logo = If(Directory.Exists(cartella), Directory.GetFiles(cartella, String.Format("{0:D4}.*", soc.Codice)).Concat(Directory.GetFiles(cartella, soc.Codice & ".*")).FirstOrDefault, Nothing)
            If logo IsNot Nothing Then
                doc.LoadImgFromBMPFile("Logo" & soc.Codice, logo)
                doc.DrawImg("Logo" & soc.Codice, 1, base - 1.5, 3, 3)
            End If
            Scrivi(doc, 10.5, base - 4.2, String.Format(IIf(stampaNazione, "{1}-{0:D4}", "{0:D4}"), soc.Codice, soc.Nazione), 44, "Fnt2", clsPDFCreator.pdfTextAlign.pdfCenter)
            Scrivi(doc, 10.5, base - 5.7, PDF.TroncaStringa(doc, soc.Nome, "Fnt2", 28, 19), 28, "Fnt2", clsPDFCreator.pdfTextAlign.pdfCenter)
            If totale Then
                Scrivi(doc, 3, base - 8.7, LMP.T("Iscritti: {0}", soc.ContAtleti), 10, "Fnt1", clsPDFCreator.pdfTextAlign.pdfCenter)
                Scrivi(doc, 17, base - 8.7, LMP.T("Totale: {0:F2} {1}", soc.Quota, Gara.Valuta), 10, "Fnt1", clsPDFCreator.pdfTextAlign.pdfCenter)
            End If
            If n < 2 Then PDF.TracciaRiga(doc, 0, base - 9.9, 21, 0.02)
            n += 1
        Next
        Chiudi(doc, False)
        Return True
    End Function

#End Region

#Region "Elenchi"

    ''' <summary>
    ''' A page with a title, the QR code of linkQR and the link written under it.
    ''' </summary>
    Public Function ExpPDFQR(file As String, intestazione As String, linkQR As String, link As String) As Boolean
        Dim doc As New clsPDFCreator
        If Not Inizia(doc, file, intestazione) Then Return False
        Dim img = Path.Combine(Engine.Utils.Instance.GetTempPath(), "QRlink.png")
        Using qr = Gma.QrCodeNet.Utils.Instance.GetImage(linkQR)
            qr.Save(img, Drawing.Imaging.ImageFormat.Png)
        End Using
        doc.LoadImgFromBMPFile("QRlink", img)
        doc.DrawImg("QRlink", 4.5, 24, 12, 12)
        Scrivi(doc, 10.5, 11, link, 14, "Fnt6", clsPDFCreator.pdfTextAlign.pdfCenter)
        Chiudi(doc)
        Return True
    End Function

    ''' <summary>
    ''' Each control of the courses with the athletes still to pass it: those in the race whose
    ''' course has it and, when radio passages are checked, who have no passage there. A control no
    ''' one still needs can be collected.
    ''' </summary>
    Public Function ExpPDFPuntiRitirabili(file As String, controllaPassaggiRadio As Boolean) As Boolean
        Dim doc As New clsPDFCreator
        Dim titolo = LMP.T("PUNTI RITIRABILI")
        If Not Inizia(doc, file, titolo) Then Return False
        Dim codici = Gara.Percorsi.Values.SelectMany(Function(p) p.SequenzaPunti.Take(p.NumeroPunti)).Distinct.OrderBy(Function(c) c).ToList
        Dim y = PDF.GetInizioY
        PDF.TestateColonne(doc, y, {2, 4, 8}, "Punto", "Stato", "Atleti")
        For Each codice In codici
            Avanza(doc, y, titolo)
            Dim mancano = Gara.Atleti.Values.Where(Function(a) a.Situazione = TypeSituazione.PAR AndAlso Not a.Vacante AndAlso
                                                       Gara.GetPercorso(a) IsNot Nothing AndAlso Gara.GetPercorso(a).SequenzaPunti.Take(Gara.GetPercorso(a).NumeroPunti).Contains(codice) AndAlso
                                                       Not (controllaPassaggiRadio AndAlso a.PuntiRadio.ContainsKey(codice))).ToList
            Scrivi(doc, 2, y, codice.ToString, 10, "Fnt6")
            Scrivi(doc, 4, y, IIf(mancano.Count = 0, LMP.T("Ritirabile"), LMP.T("Da ritirare dopo {0} atleti", mancano.Count)))
            Scrivi(doc, 8, y, PDF.TroncaStringa(doc, String.Join(", ", mancano.Select(Function(a) a.Pettorale.ToString)), 11.5))
        Next
        Chiudi(doc)
        Return True
    End Function

    ''' <summary>
    ''' The jury of the race, one member a line.
    ''' </summary>
    Public Function ExpPDFGiuria(file As String, lista As List(Of String)) As Boolean
        Dim doc As New clsPDFCreator
        Dim titolo = LMP.T("GIURIA DI GARA")
        If Not Inizia(doc, file, titolo) Then Return False
        Dim y = PDF.GetInizioY
        For Each membro In lista
            Scrivi(doc, 2, y, membro, 12)
            Avanza(doc, y, titolo, 0.8)
        Next
        Chiudi(doc)
        Return True
    End Function

    ''' <summary>
    ''' Trail-O results of the categories with each athlete's answer at every control of his course
    ''' under his row.
    ''' </summary>
    Public Function ExpPDFClassificaTrailEstesa(file As String, categorie As List(Of ICategoria)) As Boolean
        Dim doc As New clsPDFCreator
        Dim titolo = LMP.T("CLASSIFICA")
        If Not Inizia(doc, file, titolo) Then Return False
        Dim y = PDF.GetInizioY
        For Each c In categorie.Where(Function(x) x IsNot Nothing)
            Dim atleti = If(TypeOf c Is DatiCategoriaAccorpata, Gara.GetPosizioniTrail(CType(c, DatiCategoriaAccorpata)), Gara.GetPosizioniTrail(CType(c, DatiCategoria)))
            Scrivi(doc, 2, y, LMP.T("Categoria:") & " " & c.Nome, 14, "Fnt6")
            Avanza(doc, y, titolo, 0.8)
            For Each atl In atleti
                RigaTrail(doc, y, atl, titolo)
            Next
            Avanza(doc, y, titolo, 0.4)
        Next
        Chiudi(doc)
        Return True
    End Function

    ''' <summary>
    ''' As ExpPDFClassificaTrailEstesa for Trail-O relays: each team with its runners' answers.
    ''' </summary>
    Public Function ExpPDFClassificaTrailEstesaRelay(file As String, categorie As List(Of ICategoria)) As Boolean
        Dim doc As New clsPDFCreator
        Dim titolo = LMP.T("CLASSIFICA")
        If Not Inizia(doc, file, titolo) Then Return False
        Dim y = PDF.GetInizioY
        For Each c In categorie.OfType(Of DatiCategoria)()
            Scrivi(doc, 2, y, LMP.T("Categoria:") & " " & c.Nome, 14, "Fnt6")
            Avanza(doc, y, titolo, 0.8)
            For Each sq In Gara.GetClassificaStaffette(c)
                Scrivi(doc, 2, y, String.Format("{0}  {1}  {2}", IIf(sq.Situazione = TypeSituazione.CLA, sq.Posizione, "-"), sq.Pettorale, sq.Nome), 11, "Fnt6")
                Scrivi(doc, 19.5, y, String.Format("{0} / {1}", sq.PenalitaTrail, sq.TempoTrail), 10, "Fnt6", clsPDFCreator.pdfTextAlign.pdfAlignRight)
                Avanza(doc, y, titolo)
                For Each atl In sq.GetAtleti()
                    RigaTrail(doc, y, atl, titolo)
                Next
            Next
            Avanza(doc, y, titolo, 0.4)
        Next
        Chiudi(doc)
        Return True
    End Function

    Private Sub RigaTrail(doc As clsPDFCreator, ByRef y As Single, atl As DatiAtleta, titolo As String)
        doc.DrawText(2.1, y, IIf(atl.Situazione = TypeSituazione.CLA AndAlso atl.Posizione > 0, atl.Posizione.ToString, Helpers.Instance.GetSituazione(atl.Situazione)), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
        Scrivi(doc, 2.5, y, PDF.TroncaStringa(doc, atl.GetNome(), 6))
        Scrivi(doc, 8.6, y, PDF.TroncaStringa(doc, atl.Societa, 5))
        doc.DrawText(15.6, y, atl.PenalitaTrail.ToString, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
        doc.DrawText(17, y, atl.PunteggioTrail.ToString, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
        doc.DrawText(19.5, y, atl.TempoTrail.ToString, "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight, 0)
        Avanza(doc, y, titolo)
        Dim risposte = atl.PuntiTrail.Select(Function(r, i) String.Format("{0}:{1}", i + 1, r.Risposta))
        If risposte.Any Then
            Scrivi(doc, 2.5, y, PDF.TroncaStringa(doc, String.Join("  ", risposte), "Fnt1", 8, 17), 8)
            Avanza(doc, y, titolo)
        End If
    End Sub

#End Region

End Class
