Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Helpers

Partial Public Class ExpXls

#Region "Helpers"

    ''' <summary>
    ''' Puts an empty sheet in the workbook, so that a workbook saved whole is never too small for
    ''' Excel to open.
    ''' </summary>
    Private Sub AddWorkbookEmpty(book As Workbook)
        book.Worksheets.Add(New Worksheet("Sheet" & (book.Worksheets.Count + 1)))
    End Sub

    ''' <summary>
    ''' The column codes (GetidColonna) of the chosen column titles, in their order.
    ''' </summary>
    Private Function GetColonneSelezionate(colonne As List(Of String)) As List(Of Integer)
        Return colonne.Select(Function(c) GetidColonna(c)).ToList
    End Function

    ''' <summary>
    ''' True when a merged-category column is chosen.
    ''' </summary>
    Private Function EsportaAccorpate(colonne As List(Of String)) As Boolean
        Return {KEY_CAT_ACCORPATA, KEY_POS_ACCORPATA, KEY_POS_CL_ACCORPATA, KEY_POS_SIT_ACCORPATA, KEY_PT_ACCORPATA}.Any(Function(k) colonne.Contains(LM.T(k)))
    End Function

    ''' <summary>
    ''' The number of the relay team the athlete runs in; "" when in none.
    ''' </summary>
    Private Function GetIdStaffetta(atleta As DatiAtleta) As Object
        For Each sq In Gara.Staffette.Values
            If sq.Atleti.Contains(atleta.MyId) Then Return sq.Pettorale
        Next
        Return ""
    End Function

    Private Sub Intestazione(foglio As Worksheet, titolo As String)
        foglio.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, titolo))
        foglio.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
        foglio.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
    End Sub

    Private Sub Riga(foglio As Worksheet, riga As Integer, ParamArray valori As Object())
        For c = 0 To valori.Length - 1
            foglio.Cells(riga, c) = New Cell(valori(c))
        Next
    End Sub

    Private Function TempoOSituazione(atl As DatiAtleta) As String
        If atl.Situazione = TypeSituazione.CLA Then Return Utils.Instance.TsToString(atl.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi)
        Return Helpers.Instance.GetDescrizioneStato(atl.Situazione)
    End Function

    ''' <summary>
    ''' A sub-ranking block from row: its title, the column titles and a row per athlete; row ends
    ''' two rows under the block.
    ''' </summary>
    Private Sub EsportaClassificaAtleti(foglio As Worksheet, titolo As String, atleti As List(Of DatiAtleta), ByRef row As Integer)
        foglio.Cells(row, 0) = New Cell(titolo)
        row += 1
        Riga(foglio, row, LM.T("Pos."), LM.T("Nome"), LM.T("Anno"), LM.T("Società"), LM.T("Tempo"), LM.T("Punti"))
        For Each atl In atleti
            row += 1
            Riga(foglio, row, Helpers.Instance.GetPosizioneOrSituazione(atl), atl.GetNome, IIf(Helpers.Instance.IsValidDate(atl.Data), atl.Data.Year, ""),
                 atl.Societa, TempoOSituazione(atl), atl.Punti)
        Next
        row += 2
    End Sub

    ''' <summary>
    ''' The WRE results of a category on a sheet of its name.
    ''' </summary>
    Private Function EsportaClassificaWRECategoria(categoria As DatiCategoria) As Worksheet
        Dim foglio As New Worksheet(categoria.Nome)
        Riga(foglio, 0, LM.T("Pos."), LM.T("WRE Id"), LM.T("Cognome"), LM.T("Nome"), LM.T("Nazione"), LM.T("Tempo"))
        Dim r = 0
        For Each atl In Gara.GetPosizioni(categoria, False)
            r += 1
            Riga(foglio, r, IIf(atl.Situazione = TypeSituazione.CLA, atl.Posizione, ""), atl.WRE, atl.Cognome, atl.Nome, atl.Nazione, TempoOSituazione(atl))
        Next
        Return foglio
    End Function

#End Region

#Region "Percorsi"

    ''' <summary>
    ''' A row per course: name, length and climb in metres, then the control codes; the layout
    ''' ImportExcel.ImportaPercorsi reads.
    ''' </summary>
    Public Function ExpXlsPercorsi(file As String) As Boolean
        Dim foglio As New Worksheet(LM.T("Percorsi"))
        Dim r = 0
        For Each p In Gara.Percorsi.Values
            Riga(foglio, r, p.Nome, p.LunghezzaM, p.DislivelloM)
            For i = 0 To p.NumeroPunti - 1
                foglio.Cells(r, i + 3) = New Cell(p.SequenzaPunti(i))
            Next
            r += 1
        Next
        NPOIUtils.ConvertXLS(foglio, file)
        Return True
    End Function

    ''' <summary>
    ''' Results by course: for each course its athletes ranked together, with their place in
    ''' their category.
    ''' </summary>
    Public Function ExpXlsClassificaPercorsi(file As String) As Boolean
        Dim foglio As New Worksheet(LM.T("Classifica"))
        Intestazione(foglio, LM.T("CLASSIFICA PERCORSI"))
        Dim r = 3
        For Each p In Gara.Percorsi.Values
            r += 1
            foglio.Cells(r, 0) = New Cell(LM.T("Percorso:") & " " & p.Nome)
            r += 1
            Riga(foglio, r, LM.T("Pos."), LM.T("P.C."), LM.T("Nome"), LM.T("Società"), LM.T("Categoria"), LM.T("Tempo"))
            For Each atl In ExpPDF.Instance.ClassificaPercorso(p)
                r += 1
                Dim cla = atl.Situazione = TypeSituazione.CLA
                Riga(foglio, r, IIf(cla, atl.Posizione, "-"), IIf(cla, atl.MyData("class.poscat"), "-"), atl.GetNome, atl.Societa, atl.Categoria, TempoOSituazione(atl))
            Next
            r += 1
        Next
        NPOIUtils.ConvertXLS(foglio, file)
        Return True
    End Function

    ''' <summary>
    ''' The courses of the relay teams: a row per runner with team number and name, leg, course and
    ''' category.
    ''' </summary>
    Public Function ExpXlsPercorsiStaffetta(file As String) As Boolean
        Dim foglio As New Worksheet(LM.T("Staffette"))
        Intestazione(foglio, LM.T("PERCORSI STAFFETTE"))
        Riga(foglio, 4, LM.T("Pett."), LM.T("Squadra"), LM.T("Frazione"), LM.T("Nome"), LM.T("Percorso"), LM.T("Categoria"))
        Dim r = 4
        For Each sq In Gara.Staffette.Values.OrderBy(Function(s) s.Pettorale)
            For Each atl In sq.GetAtleti().OrderBy(Function(a) a.Frazione)
                r += 1
                Riga(foglio, r, sq.Pettorale, sq.Nome, atl.Frazione, atl.GetNome, atl.Percorso, atl.Categoria)
            Next
        Next
        NPOIUtils.ConvertXLS(foglio, file)
        Return True
    End Function

    ''' <summary>
    ''' The ISF team ranking of every category; complete adds each member with his two results.
    ''' </summary>
    Public Function ExpXlsClassificaISF(file As String, isf As TeamISF, tipo As ClassificaISF, completa As Boolean) As Boolean
        Dim foglio As New Worksheet(LM.T("Classifica"))
        Intestazione(foglio, LM.T("CLASSIFICA"))
        Dim r = 3
        For Each c In Gara.Categorie.Values
            Dim squadre = isf.GetClassifica(c.Nome, tipo)
            If squadre Is Nothing OrElse squadre.Count = 0 Then Continue For
            r += 1
            foglio.Cells(r, 0) = New Cell(LM.T("Categoria:") & " " & c.Nome)
            For Each sq In squadre
                r += 1
                Riga(foglio, r, IIf(sq.Incompleto, "--", sq.Posizione), sq.Pettorale, sq.Nome, IIf(sq.Incompleto, "--:--:--", Utils.Instance.TsToString(sq.Tempo)))
                If Not completa OrElse sq.GetAtleti() Is Nothing Then Continue For
                For Each a In sq.GetAtleti()
                    Dim g1 = sq.GetAtletaGara1(a), g2 = sq.GetAtletaGara2(a)
                    r += 1
                    Riga(foglio, r, "", a.Pettorale, a.GetNome, a.Societa, If(g1 Is Nothing, "", TempoOSituazione(g1)), If(g2 Is Nothing, "", TempoOSituazione(g2)))
                Next
            Next
            r += 1
        Next
        NPOIUtils.ConvertXLS(foglio, file)
        Return True
    End Function

#End Region

End Class
