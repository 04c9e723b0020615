Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

Partial Public Class ExpPDF

#Region "Classifiche per percorso e spazi liberi"

    ''' <summary>
    ''' Results by course: the athletes of all the categories of each course (or of percorso
    ''' alone) ranked together, with their place in their category beside.
    ''' </summary>
    Public Function ExpPDFClassificaPercorsi(StrPercorsoFilePdf As String, tutte As Boolean, percorso As DatiPercorso, unaCategoriaPerPagina As Boolean) As Boolean
        Return StampaPercorsi(StrPercorsoFilePdf, If(tutte, Gara.Percorsi.Values.ToList, New List(Of DatiPercorso) From {percorso}), unaCategoriaPerPagina, False)
    End Function

    ''' <summary>
    ''' The podium places of every course.
    ''' </summary>
    Public Function StampaPodiPercorsi(StrPercorsoFilePdf As String) As Boolean
        Return StampaPercorsi(StrPercorsoFilePdf, Gara.Percorsi.Values.ToList, False, True)
    End Function

    Private Function StampaPercorsi(file As String, percorsi As List(Of DatiPercorso), unaPerPagina As Boolean, soloPodio As Boolean) As Boolean
        Dim doc As New clsPDFCreator
        Dim data = Now
        Dim titolo = Prints.STD.StdPdf.Instance.GetTestoClassifica(soloPodio)
        If Not PDF.InizializzaPDF(doc, file, LMP.T("Classifica")) Then Return False
        PDF.SetFontsImmagini(doc)
        If MyEngine.Instance.Opzioni.StampaBandiera Then PDF.SetImmaginiNazioni(doc, Gara.Atleti.Values.ToArray)
        doc.BeginPage()
        PDF.AggiungiNumeroPagina(doc)
        PDF.AggiungiIntestazione(doc, titolo, Gara, data)
        Dim y = PDF.GetInizioY
        Dim cambioPagina = False
        For Each p In percorsi.Where(Function(x) x IsNot Nothing)
            If unaPerPagina AndAlso y <> PDF.GetInizioY Then NuovaPagina(doc, titolo, data, y)
            StampaBlocco(doc, titolo, data, y, cambioPagina,
                Sub(yy) Scrivi(doc, 2, yy, LMP.T("Percorso:") & " " & p.Nome, 14, , "Fnt6"), LMP.T("...Percorso:") & " " & p.Nome,
                Sub(yy)
                    PDF.TestateColonne(doc, yy, {1.5, 2.5, 3.6, 10.1, 14.8, 15.8, 18}, "Pos.", "P.C.", "Nome", "Società", "Naz", "Categoria", "Tempo")
                End Sub,
                Podio(ClassificaPercorso(p), soloPodio),
                Function(atl, yy)
                    ScriviDestra(doc, 2, yy, TestoPosizione(atl))
                    ScriviDestra(doc, 3, yy, If(atl.Situazione = TypeSituazione.CLA AndAlso atl.MyData.ContainsKey("class.poscat"), atl.MyData("class.poscat").ToString, "-"))
                    Scrivi(doc, 3.6, yy, PDF.TroncaStringa(doc, atl.GetNome(), 4.9))
                    PDF.StampaData(doc, atl, 8.7, yy, True, "Fnt1", 10)
                    Scrivi(doc, 10.2, yy, PDF.TroncaStringa(doc, atl.Societa, 4.6))
                    PDF.StampaNazione(doc, atl, 15, yy)
                    Scrivi(doc, 15.8, yy, PDF.TroncaStringa(doc, atl.Categoria, 2))
                    Scrivi(doc, 18, yy, TempoOStato(atl), IIf(atl.Situazione = TypeSituazione.CLA OrElse atl.Posizione = 0, 10, 8))
                    Return yy - 0.4
                End Function)
        Next
        doc.EndPage()
        PDF.AggiungiFondoPagina(doc)
        doc.ClosePDFFile()
        Return True
    End Function

    ''' <summary>
    ''' The classified athletes of a course in one ranking; each keeps his place in his category
    ''' as "class.poscat".
    ''' </summary>
    Friend Function ClassificaPercorso(p As DatiPercorso) As List(Of DatiAtleta)
        Dim atleti As New List(Of DatiAtleta)
        For Each c In Gara.Categorie.Values.Where(Function(x) x.Percorso = p.Nome)
            For Each a In Gara.GetPosizioni(c, False)
                a.MyData("class.poscat") = a.Posizione
                atleti.Add(a)
            Next
        Next
        Return Gara.GetPosizioni(atleti)
    End Function

    ''' <summary>
    ''' The free places (vacant entries) of every category, or of categoria, with bib, card and
    ''' start time and room to write the name in; with x3 each place is printed three times.
    ''' </summary>
    Public Function StampaVacanti(StrPercorsoFilePdf As String, tutte As Boolean, categoria As DatiCategoria, unaCategoriaPerPagina As Boolean, x3 As Boolean) As Boolean
        Dim doc As New clsPDFCreator
        Dim data = Now
        Dim titolo = LMP.T("SPAZI LIBERI")
        If Not PDF.InizializzaPDF(doc, StrPercorsoFilePdf, LMP.T("Griglia")) Then Return False
        PDF.SetFontsImmagini(doc)
        doc.BeginPage()
        PDF.AggiungiNumeroPagina(doc)
        PDF.AggiungiIntestazione(doc, titolo, Gara, data)
        Dim y = PDF.GetInizioY
        Dim cambioPagina = False
        Dim assoluto = MyEngine.Instance.Opzioni.ModStampaPartenza = TypeStampaPartenza.Assoluto
        For Each c In If(tutte, Gara.Categorie.Values.ToList, New List(Of DatiCategoria) From {categoria}).Where(Function(x) x IsNot Nothing)
            Dim vacanti = Gara.OrdinaTempiGriglia(c).Where(Function(a) a.Vacante).ToList
            If vacanti.Count = 0 Then Continue For
            If unaCategoriaPerPagina AndAlso y <> PDF.GetInizioY Then NuovaPagina(doc, titolo, data, y)
            StampaBlocco(doc, titolo, data, y, cambioPagina,
                Sub(yy) PDF.AggiungiIntestazioneCategoria(doc, yy, c.Nome, iscritti:=LMP.T("Liberi") & String.Format(": {0}", vacanti.Count)), Continua(c.Nome),
                Sub(yy) PDF.TestateColonne(doc, yy, {1.6, 2.9, 4.6, 11.1, 18}, "Pett.", "Si-Card", "Nome", "Società", "Partenza"),
                vacanti.SelectMany(Function(a) Enumerable.Repeat(a, IIf(x3, 3, 1))),
                Function(atl, yy)
                    Scrivi(doc, 1.6, yy, atl.Pettorale.ToString)
                    ScriviDestra(doc, 4.2, yy, IIf(atl.CalleRo > 0, atl.CalleRo.ToString, ""))
                    PDF.TracciaRiga(doc, 4.6, yy - 0.05, 10.8, 0.01)
                    PDF.TracciaRiga(doc, 11.1, yy - 0.05, 17.6, 0.01)
                    Scrivi(doc, 18, yy, Prints.STD.StdPdf.Instance.GetTempoPartenza(atl, assoluto, False))
                    Return yy - 0.6
                End Function)
        Next
        doc.EndPage()
        PDF.AggiungiFondoPagina(doc)
        doc.ClosePDFFile()
        Return True
    End Function

#End Region

End Class
