' Builds PDF receipts for clubs and athletes, plus a per-club block of split times, by drawing
' text, lines and images on a clsPDFCreator page by page. When the Unicode print option is on,
' each public function hands the whole job to StdPdf.Instance and returns its result. Otherwise it
' opens the file with PDF.InizializzaPDF, registers fonts and images, draws, and closes the file.
' StampaRicevutaSocieta draws one club receipt page for RicevutaSocieta and StampaTutteRicevute;
' it begins the page and the caller must end it. ExpPDFSplitSocieta shares its vertical cursor and
' its page-break flag with the caller through ByRef arguments. Y coordinates shrink as drawing
' moves down the page.
Option Compare Text

Imports ExcelLibrary
Imports NPOI
Imports NPOI.SS.UserModel
Imports NPOI.HSSF.UserModel
Imports NPOI.XSSF.UserModel
Imports Obterex.Engine.Enums
Imports Excel = NPOI.SS.UserModel  ' excel reference
Imports System.Collections.Generic
Imports Evnovo
Imports Obterex.Engine
Imports Obterex.Engine.Utils
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Partenze
Imports Obterex.Engine.Enums.TypeRanking
Imports Obterex.Engine.Enums.TypeGara
Imports Obterex.Langs

Partial Public Class ExpPDF

#Region "Membri"
#End Region

#Region "Metodi"
    ''' <summary>
    ''' sngY is the caller's current baseline and comes back 0.8 below this club's grid.
    ''' blnCambioPagina tells the loop that a page break has just happened, so the club heading and
    ''' column header are repeated before the next row. clPDF must already have an open page.
    ''' </summary>
    Private Sub ExpPDFSplitSocieta(ByRef clPDF As clsPDFCreator, ByVal intestazione As String, ByVal soc As DatiSocieta, ByRef sngY As Single, ByRef blnCambioPagina As Boolean, ByVal dataStampa As Date)
        Dim atl As DatiAtleta
        ' These are passed to Rectangle as the left edge and the width of the grid frame
        ' respectively.
        Const hGrigliaSocieta As Single = 1.4
        Const xGrigliaSocieta As Single = 18.2
        Dim intNumPunti As Integer
        Dim strNoleggi(4, 1) As String
        Dim blnSplitPiePag As Boolean
        Dim sngY0 As Single
        Dim sngY1 As Single
        Dim blnCat1 As Boolean

        blnSplitPiePag = False
        With clPDF
            ' Score races get an extra points column, so the category column narrows from 5.4 to
            ' 4.8.
            blnCat1 = (Gara.TipoGara = TypeGara.Score)
            ' When less than 4.8 of height remains, a new page is started so the heading, the
            ' column header and at least one row fit together; the page header leaves the cursor
            ' at 25.6.
            If sngY < 4.8 Then
                .EndPage()
                .BeginPage()
                PDF.AggiungiNumeroPagina(clPDF)
                PDF.AggiungiIntestazione(clPDF, intestazione, Gara, dataStampa)
                sngY = 25.6
                sngY0 = 25.2
            End If
            .DrawText(2, sngY, LMP.T("Società:") & " " & soc.ToString, "Fnt6", 14)
            sngY = sngY - 0.8
            ' sngY0 is the top of the grid frame for this club's rows on the current page and is
            ' reset after every page break.
            sngY0 = sngY
            PDF.IntestazioneClassificaSplint(clPDF, sngY, blnCat1, True)
            sngY = sngY - 0.4
            intNumPunti = 10
            ' Athletes whose Splits is Nothing get no row and play no part in the page-break
            ' check.
            For Each atl In Gara.GetAtletiSocieta(soc)
                If atl.Splits Is Nothing Then Continue For
                ' Set by a break inside this loop, or passed in True by the caller; the heading is
                ' repeated with a "..." prefix in the plain font and the flag is cleared.
                If blnCambioPagina Then
                    .DrawText(2, sngY, LMP.T("...Società:") & " " & Trim(soc.ToString), "Fnt1", 14)
                    sngY = sngY - 0.8
                    sngY0 = sngY
                    PDF.IntestazioneClassificaSplint(clPDF, sngY, blnCat1, True)
                    sngY = sngY - 0.4
                    blnCambioPagina = False
                End If

                ' Only classified (CLA) athletes show a position and a time; the others show "-"
                ' and the description of their state.
                If atl.Situazione = TypeSituazione.CLA Then
                    .DrawText(2.5, sngY, String.Format("{0}", atl.Posizione), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                Else
                    .DrawText(2.5, sngY, "-", "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                End If
                .DrawText(3.6, sngY, PDF.TroncaStringa(clPDF, atl.GetNome, 6.5), "Fnt1", 10)
                .DrawText(10.1, sngY, PDF.TroncaStringa(clPDF, atl.Categoria, IIf(blnCat1, 4.8, 5.4)), "Fnt1", 10)
                If blnCat1 Then
                    .DrawText(15.5, sngY, Helpers.Instance.FormatPunteggio(atl.PuntiTotali), "Fnt1", 10, clsPDFCreator.pdfTextAlign.pdfAlignRight)
                End If
                If atl.Situazione = TypeSituazione.CLA Then
                    .DrawText(16.1, sngY, Obterex.Engine.Utils.Instance.TsToString(atl.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi), "Fnt1", 10)
                Else
                    .DrawText(16.1, sngY, Helpers.Instance.GetDescrizioneStato(atl.Situazione), "Fnt1", 10)
                End If
                ' PDFTempiSplint draws the split rows starting 0.2 below the athlete row and
                ' returns the Y below them.
                sngY = PDF.PDFTempiSplint(clPDF, atl, sngY - 0.2)
                sngY = sngY - 0.4
                ' intNumPunti is the largest count of control points seen so far in this club,
                ' starting at 10, so the look-ahead reserves room for the longest athlete yet. For
                ' example, if GetNumeroRighe returned 5 with sngY at 5.0, sngY1 would be 5.0 - 3.0
                ' = 2.0, below 2.4, and the page would break.
                intNumPunti = Math.Max(intNumPunti, atl.NumeroPunti)
                sngY1 = sngY - 0.6 * Exp.GetNumeroRighe(intNumPunti)

                ' Controllo fine pagina per nuova intestazione
                If sngY1 < 2.4 Then
                    blnCambioPagina = True
                    ' stampo la griglia della pagina precedente
                    If BlnCreaGrigliaPDF Then
                        .SetLineWidth(0.05)
                        .SetColorStroke(RGB(0, 0, 0))
                        ' The frame must be stroked before EndPage because it belongs to the page
                        ' being closed; it spans from sngY0 down to 0.3 above the cursor.
                        .Rectangle(hGrigliaSocieta, sngY + 0.3, xGrigliaSocieta, sngY0 - sngY, clsPDFCreator.pdfPathOptions.Stroked)
                    End If
                    .EndPage()
                    .BeginPage()
                    PDF.AggiungiNumeroPagina(clPDF)
                    PDF.AggiungiIntestazione(clPDF, intestazione, Gara, dataStampa)
                    ' The heading for the new page is not drawn here but on the next pass through
                    ' the loop, through blnCambioPagina.
                    sngY = 25.6
                    sngY0 = sngY
                End If
            Next
            ' Clearing the flag keeps the next club from getting the "..." heading when the last
            ' row caused a break, since that club draws its own full heading.
            blnCambioPagina = False
            If BlnCreaGrigliaPDF Then
                .SetLineWidth(0.05)
                .SetColorStroke(RGB(0, 0, 0))
                .Rectangle(hGrigliaSocieta, sngY + 0.3, xGrigliaSocieta, sngY0 - sngY, clsPDFCreator.pdfPathOptions.Stroked)
            End If
            ' Leaves a gap before the next club block.
            sngY = sngY - 0.8
        End With
    End Sub

    ''' <summary>
    ''' Prints one receipt page for a stored DatiRicevuta. On this path it returns False only when
    ''' the PDF cannot be initialised.
    ''' </summary>
    Public Function RicevutaSocieta(ByVal StrPercorsoFilePdf As String, ByVal ricevuta As DatiRicevuta) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            RicevutaSocieta = Obterex.Prints.STD.StdPdf.Instance.RicevutaSocieta(StrPercorsoFilePdf, ricevuta)
            Exit Function
        End If
        Dim clPDF As New clsPDFCreator
        Dim sngY As Single = 0
        Dim dataStampa As DateTime = DateTime.Now

        ' The wait cursor is set back to the default on both the failure exit and the normal end.
        Cursor.Current = Cursors.WaitCursor
        RicevutaSocieta = True

        With clPDF
            '
            'creo il nuovo documento PDF
            '
            If Not PDF.InizializzaPDF(clPDF, StrPercorsoFilePdf, LMP.T("Ricevuta")) Then
                RicevutaSocieta = False
                Cursor.Current = Cursors.Default
                Exit Function
            End If
            PDF.SetFontsImmagini(clPDF)
            'carico immagine
            If Not MyEngine.Instance.Opzioni.RicevutaStandard Then
                .LoadImgFromBMPFile("ImgLogo", MyEngine.Instance.Progetto.ImmagineRicevuta)
            End If
            If MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata Then
                .LoadImgFromBMPFile("ImgFirma", MyEngine.Instance.Progetto.ImmagineRicevutaFirma)
            End If

            ' StampaRicevutaSocieta opens the page but does not close it, so EndPage follows here.
            StampaRicevutaSocieta(clPDF, ricevuta.Id, ricevuta.Nazione, ricevuta.Nome, ricevuta.Quota, ricevuta.Numero, dataStampa)

            .EndPage()
            ' For the standard layout an all-pages object named "Footers" is declared, with
            ' nothing drawn between its start and end.
            If MyEngine.Instance.Opzioni.RicevutaStandard Then
                clPDF.StartObject("Footers", clsPDFCreator.pdfObjectType.pdfAllPages)
                clPDF.EndObject()
            End If

            .ClosePDFFile()
            Cursor.Current = Cursors.Default
        End With
    End Function

    ''' <summary>
    ''' Prints one receipt page per registered club into a single file. A club that already has
    ''' receipts is skipped unless sovrascrivi is set. In that case its first receipt keeps its
    ''' number and takes the club's current quota. A club without receipts gets a new one from
    ''' NuovaRicevuta.
    ''' </summary>
    Public Function StampaTutteRicevute(ByVal StrPercorsoFilePdf As String, ByVal sovrascrivi As Boolean) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            StampaTutteRicevute = Obterex.Prints.STD.StdPdf.Instance.StampaTutteRicevute(StrPercorsoFilePdf, sovrascrivi)
            Exit Function
        End If
        Dim clPDF As New clsPDFCreator
        Dim sngY As Single = 0
        Dim dataStampa As DateTime = DateTime.Now

        Cursor.Current = Cursors.WaitCursor
        StampaTutteRicevute = True

        With clPDF
            '
            'creo il nuovo documento PDF
            '
            If Not PDF.InizializzaPDF(clPDF, StrPercorsoFilePdf, LMP.T("Ricevuta")) Then
                StampaTutteRicevute = False
                Cursor.Current = Cursors.Default
                Exit Function
            End If
            PDF.SetFontsImmagini(clPDF)
            'carico immagine
            If Not MyEngine.Instance.Opzioni.RicevutaStandard Then
                .LoadImgFromBMPFile("ImgLogo", MyEngine.Instance.Progetto.ImmagineRicevuta)
            End If
            If MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata Then
                .LoadImgFromBMPFile("ImgFirma", MyEngine.Instance.Progetto.ImmagineRicevutaFirma)
            End If
            Dim ricevuta As DatiRicevuta
            Dim bFatto As Boolean = False
            For Each soc As DatiSocieta In Gara.GetSocietaIscritte()
                Dim ricevute As List(Of DatiRicevuta) = Gara.GetRicevuteSocieta(soc)
                If ricevute.Count > 0 Then
                    If Not sovrascrivi Then
                        Continue For
                    End If
                    ricevuta = ricevute(0)
                    ricevuta.Quota = soc.Quota
                Else
                    ricevuta = Gara.NuovaRicevuta(soc, soc.Quota)
                End If
                ' bFatto records that at least one page was drawn.
                bFatto = True
                StampaRicevutaSocieta(clPDF, soc.Codice, soc.Nazione, soc.Nome, soc.Quota, ricevuta.Numero, dataStampa)
                .EndPage()
            Next
            If MyEngine.Instance.Opzioni.RicevutaStandard Then
                clPDF.StartObject("Footers", clsPDFCreator.pdfObjectType.pdfAllPages)
                clPDF.EndObject()
            End If

            .ClosePDFFile()
            Cursor.Current = Cursors.Default
            ' For example, with sovrascrivi False and every club already holding a receipt, all
            ' clubs are skipped and the function returns False. With sovrascrivi True the result
            ' stays True even when there are no clubs.
            If Not sovrascrivi And Not bFatto Then StampaTutteRicevute = False
        End With
    End Function

    ''' <summary>
    ''' Draws a full club receipt on a new page that the caller must end. The club is identified by
    ''' code and nation for the head counts. ImgLogo or ImgFirma must already be loaded when the
    ''' options call for them.
    ''' </summary>
    Public Sub StampaRicevutaSocieta(ByVal clPDF As clsPDFCreator, ByVal intSocieta As Integer, ByVal nazSocieta As String, ByVal Nome As String, _
        ByVal quota As Double, ByVal numero As Integer, ByVal dataStampa As DateTime)
        Dim sngDeltaRicevuta As Single = 0
        Dim intIscritti As Integer
        Dim sngY As Single
        Dim strTesto() As String
        Dim dblY As Double
        Dim strLine As String

        With clPDF
            .BeginPage()
            ' The standard layout uses the shared page header and shifts the top block up by 3.8,
            ' so the number line lands at 22.2 + 3.8 = 26.0. The custom layout draws the logo and
            ' its own header with a rule at 22.8, and replaces dataStampa with the current time.
            If MyEngine.Instance.Opzioni.RicevutaStandard Then
                PDF.AggiungiIntestazione(clPDF, LMP.T("RICEVUTA"), Gara, dataStampa)
                sngDeltaRicevuta = 3.8
            Else
                dataStampa = Now
                .DrawImg("ImgLogo", 1.5, 29.2, 18, 5)
                .DrawText(1, 24, LMP.T("Ricevuta"), "Fnt1", 14)
                .DrawText(1, 23.6, Gara.DescrizioneGara & "    Data: " & Gara.DataGara.ToString("D"), "Fnt1", 12)
                .DrawText(1, 23.1, LMP.T("Data stampa:") & " " & dataStampa.ToString("G"), "Fnt1", 12)
                .SetLineWidth(0.025)
                .MoveTo(1, 22.8)
                .LineTo(20, 22.8, clsPDFCreator.pdfPathOptions.Stroked)
            End If
            .DrawText(1, 22.2 + sngDeltaRicevuta, String.Format("N°: {0}", numero), "Fnt1", 14)
            ' The club code is padded to four digits, so 7 prints as "0007".
            .DrawText(3, 21.5 + sngDeltaRicevuta, LMP.T("Società:") & " " & Strings.Format(intSocieta, "0000") & " - " & Nome, "Fnt6", 12)
            ' With all four flags False, CalcolaTotaleAtleti returns the total of entrants. Each
            ' later call sets exactly one flag to count one kind of rental. Str() puts a leading
            ' space before non-negative numbers.
            .DrawText(5, 20.6 + sngDeltaRicevuta, LMP.T("Iscritti:") & " " & Str(Prints.STD.StdPdf.Instance.CalcolaTotaleAtleti(intSocieta, nazSocieta, False, False, False, False)), _
            "Fnt1", 12)
            ' Rental lines start at a fixed 20.2 whatever the shift. The cursor moves down 0.4
            ' only when a line is printed, so missing rentals leave no gap.
            sngY = 20.2
            intIscritti = Prints.STD.StdPdf.Instance.CalcolaTotaleAtleti(intSocieta, nazSocieta, True, False, False, False)
            If intIscritti > 0 Then
                .DrawText(5, sngY, LMP.T("Noleggio Si-Card:") & " " & Str(intIscritti), "Fnt1", 12)
                sngY -= 0.4
            End If

            intIscritti = Prints.STD.StdPdf.Instance.CalcolaTotaleAtleti(intSocieta, nazSocieta, False, True, False, False)
            If intIscritti > 0 Then
                ' The second, third and fourth counts take their labels from Noleggi(1) to
                ' Noleggi(3); the first uses the fixed Si-Card label.
                .DrawText(5, sngY, Trim(Gara.Noleggi(1).Descrizione) & ": " & Str(intIscritti), "Fnt1", 12)
                sngY -= 0.4
            End If

            intIscritti = Prints.STD.StdPdf.Instance.CalcolaTotaleAtleti(intSocieta, nazSocieta, False, False, True, False)
            If intIscritti > 0 Then
                .DrawText(5, sngY, Trim(Gara.Noleggi(2).Descrizione) & ": " & Str(intIscritti), "Fnt1", 12)
                sngY -= 0.4
            End If

            intIscritti = Prints.STD.StdPdf.Instance.CalcolaTotaleAtleti(intSocieta, nazSocieta, False, False, False, True)
            If intIscritti > 0 Then
                .DrawText(5, sngY, Trim(Gara.Noleggi(3).Descrizione) & ": " & Str(intIscritti), "Fnt1", 12)
                sngY -= 0.4
            End If

            ' The stamp box, 5.5 wide and 4 high from (14.5, 18.5) to (20, 22.5), is drawn only
            ' when the option is on and the quota is strictly above the limit; a quota equal to
            ' the limit gets no box.
            If MyEngine.Instance.Opzioni.StampaMarcaDaBollo Then
                If quota > (MyEngine.Instance.Opzioni.LimiteMarcaDaBollo) Then
                    'stampa riquadro marca da bollo
                    .SetLineWidth(0.01)
                    .MoveTo(20, 22.5)
                    .LineTo(14.5, 22.5, clsPDFCreator.pdfPathOptions.Stroked)
                    .MoveTo(14.5, 22.5)
                    .LineTo(14.5, 18.5, clsPDFCreator.pdfPathOptions.Stroked)
                    .MoveTo(14.5, 18.5)
                    .LineTo(20, 18.5, clsPDFCreator.pdfPathOptions.Stroked)
                    .MoveTo(20, 18.5)
                    .LineTo(20, 22.5, clsPDFCreator.pdfPathOptions.Stroked)
                    .DrawText(15, 18.7, LMP.T("Marca da bollo {0:F2} {1}", MyEngine.Instance.Opzioni.QuotaMarcaDaBollo, Gara.Valuta), "Fnt1", 8)
                End If
            End If
            ' The exemption note does not depend on the stamp box and can appear together with it.
            If MyEngine.Instance.Opzioni.StampaEsenzioneBollo Then
                .DrawText(15.2, 17.8, LMP.T("esente da imposta di bollo") & " ", "Fnt5", 8)
                .DrawText(14.5, 17.5, LMP.T("ex art.27-bis, Tabella B, DPR 642/1972") & " ", _
                     "Fnt5", 8)
            End If
            .DrawText(5, 17.5, LMP.T("Si dichiara di aver ricevuto la somma di:") & " ", "Fnt1", 10)
            ' F2 always gives two decimals, so a quota of 150 prints as "150.00". The second
            ' currency is the quota multiplied by CambioValuta.
            .DrawText(12, 17.5, String.Format("{0:F2} {1}", quota, Gara.Valuta), "Fnt6", 12)
            If Gara.AbilitaValuta2 Then
                .DrawText(12, 17.1, String.Format("{0:F2} {1}", quota * Gara.CambioValuta, Gara.Valuta2), "Fnt5", 10)
            End If
            '
            ' stampo il testo personalizzato nell'area sotto flash quota
            '
            strTesto = MyEngine.Instance.Opzioni.TestoPersonalizzatoRicevuta.Split(CChar(vbCr))
            dblY = 16.4
            For Each strLine In strTesto
                .DrawText(1, CSng(dblY), strLine.Trim(), "Fnt1", 9)
                dblY -= 0.4
            Next strLine

            ' Either the signature image or the text signature block is placed, both starting at x
            ' = 14.
            If MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata Then
                .DrawImg("ImgFirma", 14, 17, 6, 1.8)
            Else
                .DrawText(14, 16.4, LMP.T("La Società / Comitato Organizzatore"), "Fnt1", 10)
                .DrawText(14, 16, Gara.Societa, "Fnt1", 10)
                .DrawText(14, 15.3, LMP.T("Il Responsabile") & " ....................................", "Fnt1", 10)
            End If
            ' Footer line with version and licence name, fixed at 14.5 in both layouts.
            clPDF.DrawText(1.4, 14.5, "Obterex " & StrVersione & " " & strNomeVersione & " " & StrPieDiPagina & "       " & LMP.T("Licenza:") & " " & strNomeChiave, "Fnt5", 8)
        End With
    End Sub

    ''' <summary>
    ''' Prints a one-page receipt for a single athlete. ricevuta may be Nothing, in which case the
    ''' number line is left out. The logo is loaded only for the custom layout, before its page
    ''' begins.
    ''' </summary>
    Public Function RicevutaAtleta(ByVal StrPercorsoFilePdf As String, ByVal atleta As DatiAtleta, ByVal ricevuta As DatiRicevuta) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            RicevutaAtleta = Obterex.Prints.STD.StdPdf.Instance.RicevutaAtleta(StrPercorsoFilePdf, atleta, ricevuta)
            Exit Function
        End If

        Dim clPDF As New clsPDFCreator
        Dim strNoleggi As String
        Dim dataStampa As DateTime = DateTime.Now

        Cursor.Current = Cursors.WaitCursor
        RicevutaAtleta = True

        With clPDF
            '
            'creo il nuovo documento PDF
            '
            If Not PDF.InizializzaPDF(clPDF, StrPercorsoFilePdf, LMP.T("Ricevuta")) Then
                RicevutaAtleta = False
                Cursor.Current = Cursors.Default
                Exit Function
            End If
            PDF.SetFontsImmagini(clPDF)
            'carico immagine

            If MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata Then
                .LoadImgFromBMPFile("ImgFirma", MyEngine.Instance.Progetto.ImmagineRicevutaFirma)
            End If

            ' Same 3.8 upward shift as the club receipt; the amount block from 17.5 down is not
            ' shifted.
            Dim sngDeltaAtleta As Single = 0
            If MyEngine.Instance.Opzioni.RicevutaStandard Then
                .BeginPage()
                PDF.AggiungiIntestazione(clPDF, LMP.T("RICEVUTA"), Gara, dataStampa)
                sngDeltaAtleta = 3.8
            Else
                .LoadImgFromBMPFile("ImgLogo", MyEngine.Instance.Progetto.ImmagineRicevuta)
                .BeginPage()
                dataStampa = Now
                .DrawImg("ImgLogo", 1.5, 29.2, 18, 5)
                .DrawText(1, 24, LMP.T("Ricevuta"), "Fnt1", 14)
                .DrawText(1, 23.6, Gara.DescrizioneGara & "    " & LMP.T("Data:") & " " & Gara.DataGara.ToString("D"), "Fnt1", 12)
                .DrawText(1, 23.1, LMP.T("Data stampa:") & " " & dataStampa.ToString("G"), "Fnt1", 12)
                .SetLineWidth(0.025)
                .MoveTo(1, 22.8)
                .LineTo(20, 22.8, clsPDFCreator.pdfPathOptions.Stroked)
            End If

            If Not ricevuta Is Nothing Then
                'numero ricevuta
                .DrawText(1, 22.2 + sngDeltaAtleta, String.Format("N°: {0}", ricevuta.Numero), "Fnt1", 14)
            End If
            .DrawText(3, 21.5 + sngDeltaAtleta, LMP.T("Nome:") & " " & atleta.GetNome(), "Fnt6", 12)
            .DrawText(3, 21 + sngDeltaAtleta, LMP.T("Società:") & " " & atleta.Societa, "Fnt6", 12)
            .DrawText(5, 20.2 + sngDeltaAtleta, LMP.T("- Iscrizione gara"), "Fnt1", 12)
            strNoleggi = Helpers.Instance.GetDescrizioneNoleggi(atleta)
            ' The rentals line appears only when the description is not blank.
            If Trim(strNoleggi) <> "" Then
                .DrawText(5, 19.8 + sngDeltaAtleta, LMP.T("- Noleggi: ") & strNoleggi, "Fnt1", 12)
            End If
            .DrawText(5, 17.5, LMP.T("Si dichiara di aver ricevuto la somma di:") & " ", "Fnt1", 10)
            .DrawText(12, 17.5, String.Format("{0:F2} {1}", atleta.Quota, Gara.Valuta), "Fnt6", 12)
            If Gara.AbilitaValuta2 Then
                .DrawText(12, 17.1, String.Format("{0:F2} {1}", atleta.Quota * Gara.CambioValuta, Gara.Valuta2), "Fnt5", 10)
            End If

            If MyEngine.Instance.Opzioni.RicevutaFirmaPersonalizzata Then
                .DrawImg("ImgFirma", 14, 17, 6, 1.8)
            Else
                .DrawText(14, 16.4, LMP.T("La Società / Comitato Organizzatore"), "Fnt1", 10)
                .DrawText(14, 16, Gara.Societa, "Fnt1", 10)
                .DrawText(14, 15.3, LMP.T("Il Responsabile") & " ....................................", "Fnt1", 10)
            End If

            clPDF.DrawText(1.4, 14.5, "Obterex " & StrVersione & " " & strNomeVersione & " " & StrPieDiPagina & "       " & LMP.T("Licenza:") & " " & strNomeChiave, "Fnt5", 8)

            ' Unlike the club receipts, this function closes its own page.
            .EndPage()
            If MyEngine.Instance.Opzioni.RicevutaStandard Then
                clPDF.StartObject("Footers", clsPDFCreator.pdfObjectType.pdfAllPages)
                clPDF.EndObject()
            End If

            .ClosePDFFile()
            Cursor.Current = Cursors.Default
        End With
    End Function

    ''' <summary>
    ''' Draws a compact receipt with a fixed layout that ignores the standard or custom receipt
    ''' options. It adds category, payment state and start time. It returns False when
    ''' initialisation fails and True otherwise.
    ''' </summary>
    Public Function ExpPDFRicevutaTermica(ByVal StrPercorsoFilePdf As String, ByVal atleta As DatiAtleta) As Boolean
        If MyEngine.Instance.Opzioni.StampaUnicode Then
            ExpPDFRicevutaTermica = Obterex.Prints.STD.StdPdf.Instance.ExpPDFRicevutaTermica(StrPercorsoFilePdf, atleta)
            Exit Function
        End If
        Dim clPDF As New clsPDFCreator
        Dim sngY As Single = 0
        Dim strNoleggi As String
        Dim dataStampa As DateTime

        With clPDF
            '
            'creo il nuovo documento PDF
            '
            If Not PDF.InizializzaPDF(clPDF, StrPercorsoFilePdf, LMP.T("Ricevuta")) Then
                Return False
            End If
            PDF.SetFontsImmagini(clPDF)

            .BeginPage()
            dataStampa = Now
            .DrawImg("Img1", 1, 29, 3.58, 0.87)
            .DrawText(1, 27, LMP.T("Ricevuta"), "Fnt1", 14)
            .DrawText(1, 26.6, Gara.DescrizioneGara, "Fnt1", 12)
            .DrawText(1, 26.2, LMP.T("Data:") & " " & Gara.DataGara.ToString("D"), "Fnt1", 12)
            .DrawText(1, 25.8, LMP.T("Data stampa:") & " " & dataStampa.ToString("G"), "Fnt1", 12)
            .DrawText(1, 25.2, LMP.T("Nome:") & " " & atleta.GetNome(), "Fnt6", 12)
            .DrawText(1, 24.8, LMP.T("Società:") & " " & atleta.Societa, "Fnt6", 12)
            .DrawText(1, 24.4, LMP.T("Categoria") & ": " & atleta.Categoria, "Fnt6", 12)
            .DrawText(1, 23.8, LMP.T("- Iscrizione gara"), "Fnt1", 12)
            ' Running cursor: with no rentals, the amount is at 23.0, the start time at 22.4, the
            ' organiser label at 21.8 and the club name at 21.4. A rentals line pushes everything
            ' below it down by 0.4.
            sngY = 23.4
            strNoleggi = Helpers.Instance.GetDescrizioneNoleggi(atleta)
            If Trim(strNoleggi) <> "" Then
                .DrawText(5, sngY, LMP.T("- Noleggi: ") & strNoleggi, "Fnt1", 12)
                sngY = sngY - 0.4
            End If
            sngY = sngY - 0.4
            ' "(PAGATO)" follows the amount only when the athlete has paid.
            .DrawText(2, sngY, String.Format("{0:F2} {1} {2}", atleta.Quota, Gara.Valuta, _
                 IIf(atleta.Pagato, LMP.T("(PAGATO)"), "")), "Fnt6", 16)
            sngY = sngY - 0.6

            .DrawText(1, sngY, String.Format("{0}: {1}", LMP.T("Partenza"), Obterex.Engine.Utils.Instance.TsToString(atleta.TempoPartenza)), "Fnt6", 14)
            sngY = sngY - 0.6
            .DrawText(1, sngY, LMP.T("La Società / Comitato Organizzatore"), "Fnt1", 10)
            sngY = sngY - 0.4
            .DrawText(1, sngY, Gara.Societa, "Fnt1", 10)
            .EndPage()
            .ClosePDFFile()
        End With
        Return True
    End Function

#End Region

End Class
