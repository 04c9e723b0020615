' Builds Excel exports from the current race and the project. One is a per-club list of fees owed
' and paid across every race. Two are Trofeo Lombardia rankings, and one is a TPG ranking
' recomputed over a span of years. Each function fills one ExcelLibrary worksheet cell by cell,
' using zero-based row and column indexes. It then adds the sheet to a Workbook, passes the
' workbook to AddWorkbookEmpty and gives the sheet and target path to NPOIUtils.ConvertXLS. Any
' exception is shown to the user and turned into a False result; reaching the end returns True.
' All four read shared state through Gara, MyEngine.Instance and LM.T, which supplies the
' localized labels.
Imports ExcelLibrary.SpreadSheet
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Partial Public Class ExpXls

#Region "  "
    ''' <summary>
    ''' Columns 0 to 2 hold nation, code and name. Each race of the project then gets a pair of
    ''' columns (fee, paid) starting at column 3, followed by a final pair with row totals.
    ''' </summary>
    Public Function ExpXLSElencoSocietaMD(ByRef StrPercorsoFile As String) As Boolean
        Try
            Dim wb As Workbook = New Workbook()
            Dim ws As Worksheet = New Worksheet(LM.T("Società"))
            ws.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("ELENCO SOCIETA'")))
            ws.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            ws.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            ws.Cells(3, 0) = New Cell("")
            ws.Cells.ColumnWidth(0) = 1600
            ws.Cells.ColumnWidth(1) = 1600
            ws.Cells.ColumnWidth(2) = 12000
            ' Each race widens two columns. With 2 races, columns 3 to 6 are set and the loop
            ' leaves i = 7, the first total column.
            Dim i = 3
            For Each g In MyEngine.Instance.Progetto.Gare
                ws.Cells.ColumnWidth(i) = COL_SITUAZIONE_GARA
                i += 1
                ws.Cells.ColumnWidth(i) = COL_SITUAZIONE_GARA
                i += 1
            Next
            ws.Cells.ColumnWidth(i) = COL_SITUAZIONE_GARA
            ws.Cells.ColumnWidth(i) = COL_SITUAZIONE_GARA

            ' Column labels go in row 5, and the race group labels go one row above, in row 4.
            Dim r = 5
            ws.Cells(r, 0) = New Cell(LM.T("Naz"))
            ws.Cells(r, 1) = New Cell(LM.T("Cod."))
            ws.Cells(r, 2) = New Cell(LM.T("Società"))
            i = 3

            Dim ngare = MyEngine.Instance.Progetto.Gare.Count
            ' The upper bound is inclusive, so the loop runs ngare + 1 times and the extra pass
            ' labels the total pair. With 2 races, "Gara 1" and "Gara 2" land on columns 3 and 5,
            ' and "Totale" lands on column 7.
            For gn = 0 To ngare
                If gn = ngare Then
                    ws.Cells(r - 1, i) = New Cell(LM.T("Totale"))
                Else
                    ' The label is 1-based: gn = 0 is shown as Gara 1.
                    ws.Cells(r - 1, i) = New Cell(LM.T("Gara {0}", gn + 1))
                End If
                ws.Cells(r, i) = New Cell(LM.T("Quota"))
                i += 1
                ws.Cells(r, i) = New Cell(LM.T("Incassato"))
                i += 1
            Next

            Dim totpagato = 0.0
            Dim totquota = 0.0
            ' Per-race column totals, keyed by IdGara. Seeding every race with 0 is required
            ' because the += further down reads the key first, and reading a missing key from a
            ' Dictionary throws.
            Dim totpergaraQuota As New Dictionary(Of Integer, Double)
            Dim totpergaraPagato As New Dictionary(Of Integer, Double)
            For Each g In MyEngine.Instance.Progetto.Gare
                totpergaraQuota(g.IdGara) = 0
                totpergaraPagato(g.IdGara) = 0
            Next

            ' One row per club, starting at row 6.
            For Each soc In MyEngine.Instance.Progetto.GetQuoteMD()

                r += 1
                ' Row totals are reset for each club and start from the club's own Quota and
                ' QuotaPagato before any per-race amounts are added. For example, Quota 10 plus
                ' race fees of 20 and 30 gives a row total of 60.
                totquota = 0
                totpagato = 0
                totpagato += soc.QuotaPagato
                totquota += soc.Quota
                ws.Cells(r, 0) = New Cell(soc.Nazione)
                ' Pads the club code to four digits, so 7 becomes "0007".
                ws.Cells(r, 1) = New Cell(Support.Format(soc.Codice, "0000"))
                ws.Cells(r, 2) = New Cell(soc.Nome)
                i = 3
                For Each g In MyEngine.Instance.Progetto.Gare
                    ' A race missing from the club's dictionaries leaves its cell empty. The
                    ' column index still advances, which keeps every row aligned with the headers.
                    If soc.Quote.ContainsKey(g.IdGara) Then
                        ws.Cells(r, i) = New Cell(soc.Quote(g.IdGara))
                        totquota += soc.Quote(g.IdGara)
                        totpergaraQuota(g.IdGara) += soc.Quote(g.IdGara)
                    End If
                    i += 1
                    If soc.QuotePagato.ContainsKey(g.IdGara) Then
                        ws.Cells(r, i) = New Cell(soc.QuotePagato(g.IdGara))
                        totpagato += soc.QuotePagato(g.IdGara)
                        totpergaraPagato(g.IdGara) += soc.QuotePagato(g.IdGara)
                    End If
                    i += 1
                Next
                ' After the race loop, i points at the total pair, which is the same column that
                ' was labelled "Totale".
                ws.Cells(r, i) = New Cell(totquota)
                i += 1
                ws.Cells(r, i) = New Cell(totpagato)

            Next

            'Totale
            r += 2
            ' The totals row sits one blank row below the last club. Its grand totals are summed
            ' only from the per-race dictionaries.
            i = 3
            totpagato = 0
            totquota = 0
            ws.Cells(r, 2) = New Cell(LM.T("Totale"))
            For Each g In MyEngine.Instance.Progetto.Gare
                ws.Cells(r, i) = New Cell(totpergaraQuota(g.IdGara))
                totquota += totpergaraQuota(g.IdGara)
                i += 1
                ws.Cells(r, i) = New Cell(totpergaraPagato(g.IdGara))
                totpagato += totpergaraPagato(g.IdGara)
                i += 1
            Next
            ws.Cells(r, i) = New Cell(totquota)
            i += 1
            ws.Cells(r, i) = New Cell(totpagato)

            ' Writing the file happens only after every row is filled, so an exception above
            ' leaves no output from this call.
            wb.Worksheets.Add(ws)
            AddWorkbookEmpty(wb)
            NPOIUtils.ConvertXLS(ws, StrPercorsoFile)

        Catch ex As Exception
            ' Errors are reported to the user here rather than propagated, and the caller only
            ' sees False.
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Information)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Asks for the scoring variant, then switches Gara.TipoPunteggio for the duration of the
    ''' export. The Finally block puts the previous value back on every exit path, including
    ''' exceptions.
    ''' </summary>
    Public Function ExpXlsClassificaTL(percorsofile As String) As Boolean
        Dim oldp = Gara.TipoPunteggio
        Dim newp As Enums.PunteggiType
        If MessageBox.Show(LM.T("Esportare con il punteggio BSPRINT ?"), LM.T("Trofeo Lombardia"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            newp = Enums.PunteggiType.TLBSPRINT
        Else
            newp = Enums.PunteggiType.TL
        End If
        ' Set before the Try so that the rankings built below run under the chosen scoring type.
        Gara.TipoPunteggio = newp

        Try
            Dim wb As Workbook = New Workbook()
            Dim ws As Worksheet = New Worksheet(LM.T("Classifica"))
            ws.Cells(0, 0) = New Cell(String.Format("{1} TROFEO LOMBARDIA - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA")))
            ws.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            ws.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            ws.Cells(3, 0) = New Cell("")
            ws.Cells.ColumnWidth(0) = 2700
            ws.Cells.ColumnWidth(1) = 6000
            ws.Cells.ColumnWidth(2) = 7000
            ws.Cells.ColumnWidth(3) = COL_SITUAZIONE_GARA
            ws.Cells.ColumnWidth(4) = COL_TEMPOTOTALE_GARA
            ws.Cells.ColumnWidth(5) = COL_SITUAZIONE_GARA

            Dim r = 3
            ' Each category produces a block: its name, a header row, one row per athlete and a
            ' blank spacer row. The first block starts at row 3, overwriting the empty cell
            ' written there earlier.
            For Each cat In Gara.Categorie.Values
                ws.Cells(r, 0) = New Cell(cat.Nome)
                r += 1
                ws.Cells(r, 0) = New Cell(LM.T("Pos."))
                ws.Cells(r, 1) = New Cell(LM.T("Nome"))
                ws.Cells(r, 2) = New Cell(LM.T("Società"))
                ws.Cells(r, 3) = New Cell(LM.T("Cod."))
                ws.Cells(r, 4) = New Cell(LM.T("Tempo"))
                ws.Cells(r, 5) = New Cell(LM.T("Punti"))


                For Each atl In Gara.GetPosizioni(cat, True)
                    r += 1
                    ' IIf always evaluates both branches. Classified athletes get their position,
                    ' and everyone else gets the situation text from GetSituazioneOrigare.
                    ws.Cells(r, 0) = New Cell(IIf(atl.Situazione = Obterex.Engine.Enums.TypeSituazione.CLA, atl.Posizione.ToString, Helpers.Instance.GetSituazioneOrigare(atl.Situazione)))
                    ws.Cells(r, 1) = New Cell(atl.GetNome())
                    ws.Cells(r, 2) = New Cell(atl.Societa)
                    ' D4 pads the club code to four digits.
                    ws.Cells(r, 3) = New Cell(String.Format("{0:D4}", atl.CodiceSocieta))

                    If (atl.Situazione = Obterex.Engine.Enums.TypeSituazione.CLA) Then
                        ' Only classified athletes show a time, formatted with or without tenths
                        ' according to the StampaDecimi option.
                        ws.Cells(r, 4) = New Cell(Obterex.Engine.Utils.Instance.TsToString(atl.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                    Else
                        ws.Cells(r, 4) = New Cell(Helpers.Instance.GetDescrizioneStato(atl.Situazione))
                    End If
                    ws.Cells(r, 5) = New Cell(atl.Punti)
                Next
                r += 1
                ws.Cells(r, 0) = New Cell("")
            Next
            wb.Worksheets.Add(ws)
            AddWorkbookEmpty(wb)
            NPOIUtils.ConvertXLS(ws, percorsofile)
            Return True
        Catch ex As Exception
            ' Resets the cursor before showing the error dialog.
            Cursor.Current = Cursors.Default
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Information)
            Return False
        Finally
            ' Restores the scoring type that was active before the export.
            Gara.TipoPunteggio = oldp
        End Try
    End Function

    ''' <summary>
    ''' Exports a flat list with no header: one row per athlete, starting at row 0. Columns 0 and 4
    ''' and column COL_CODICESOCIETA are left blank.
    ''' </summary>
    Public Function ExpXlsClassificaTLDB(percorsofile As String) As Boolean
        Try

            ' This export only proceeds when the race already uses the TL scoring type. Unlike
            ' ExpXlsClassificaTL, it never changes the setting.
            If Gara.TipoPunteggio <> Enums.PunteggiType.TL Then
                MessageBox.Show(LM.T("Impostare il tipo di punteggio come 'Trofeo Lombardia'"), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If

            ' The VB InputBox returns an empty string on Cancel, so cancelling and an empty answer
            ' both abort before any sheet is built.
            Dim nGara = InputBox(LM.T("Inserire il numero della gara."), LM.T("Classifica TrofeoLombardia"), "1000")
            If String.IsNullOrEmpty(nGara) Then
                Return False
            End If
            Dim wb As Workbook = New Workbook()
            Dim ws As Worksheet = New Worksheet(LM.T("Classifica"))
            ws.Cells.ColumnWidth(0) = COL_ISCRIZIONE_GARA
            ws.Cells.ColumnWidth(1) = COL_SITUAZIONE_GARA
            ws.Cells.ColumnWidth(2) = COL_TEMPOPARTENZA_GARA
            ws.Cells.ColumnWidth(3) = 1500
            ws.Cells.ColumnWidth(4) = COL_ISCRIZIONE_GARA
            ws.Cells.ColumnWidth(5) = 7000
            ws.Cells.ColumnWidth(6) = 7000
            ws.Cells.ColumnWidth(7) = COL_TEMPOPARTENZA_GARA
            ws.Cells.ColumnWidth(8) = COL_TEMPOTOTALE_GARA
            ws.Cells.ColumnWidth(9) = COL_TEMPOPARTENZA_GARA
            ws.Cells.ColumnWidth(COL_CODICESOCIETA) = 6000
            Dim r As Integer = 0
            For Each cat In Gara.Categorie.Values
                For Each atl In Gara.GetPosizioni(cat, Helpers.Instance.MostraPunti)
                    ws.Cells(r, 0) = New Cell("")
                    ' The race number is written exactly as typed, as text, on every row.
                    ws.Cells(r, 1) = New Cell(nGara)
                    ws.Cells(r, 2) = New Cell(cat.Nome)
                    ws.Cells(r, 3) = New Cell(IIf(atl.Situazione = Obterex.Engine.Enums.TypeSituazione.CLA, atl.Posizione.ToString, Helpers.Instance.GetSituazioneOrigare(atl.Situazione)))
                    ws.Cells(r, 4) = New Cell("")
                    ws.Cells(r, 5) = New Cell(atl.GetNome())
                    ws.Cells(r, 6) = New Cell(atl.Societa)
                    ' Club code and points are filled only for athletes whose IsLombardo returns
                    ' true. Other athletes get empty cells in those two columns.
                    If atl.IsLombardo() Then
                        ws.Cells(r, 7) = New Cell(atl.CodiceSocieta)
                    Else
                        ws.Cells(r, 7) = New Cell("")
                    End If
                    If atl.IsLombardo() Then
                        ws.Cells(r, 8) = New Cell(atl.Punti)
                    Else
                        ws.Cells(r, 8) = New Cell("")
                    End If
                    ws.Cells(r, 9) = New Cell(atl.NazioneSocieta)
                    ws.Cells(r, COL_CODICESOCIETA) = New Cell("")
                    r += 1
                Next
            Next

            wb.Worksheets.Add(ws)
            AddWorkbookEmpty(wb)
            NPOIUtils.ConvertXLS(ws, percorsofile)
            Return True
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Information)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ranks the given categories with TPG points recomputed across past races selected by date
    ''' rather than by this race's own results.
    ''' </summary>
    Public Function ExpXlsClassificaTPG(percorsofile As String, categorie As List(Of DatiCategoria), anno As Integer) As Boolean
        Try
            Dim wb As Workbook = New Workbook()
            Dim ws As Worksheet = New Worksheet(LM.T("Classifica"))

            ' The header is written at row 0. Because r is incremented before each write, athlete
            ' rows begin at row 1.
            Dim r As Integer = 0
            'Intestazione
            ws.Cells.ColumnWidth(0) = 3000
            ws.Cells.ColumnWidth(1) = 3000
            ws.Cells.ColumnWidth(2) = 3000
            ws.Cells.ColumnWidth(3) = 3000
            ws.Cells.ColumnWidth(4) = 3000
            ws.Cells.ColumnWidth(5) = 3000
            ws.Cells.ColumnWidth(6) = 3000
            ws.Cells.ColumnWidth(7) = 3000
            ws.Cells.ColumnWidth(8) = 3000
            ws.Cells(r, 0) = New Cell(LM.T("Categoria"))
            ws.Cells(r, 1) = New Cell(LM.T("Percorso"))
            ws.Cells(r, 2) = New Cell(LM.T("Pos."))
            ws.Cells(r, 3) = New Cell(LM.T("Tessera"))
            ws.Cells(r, 4) = New Cell(LM.T("Nome"))
            ws.Cells(r, 5) = New Cell(LM.T("Anno"))
            ws.Cells(r, 6) = New Cell(LM.T("Cod."))
            ws.Cells(r, 7) = New Cell(LM.T("Società"))
            ws.Cells(r, 8) = New Cell(LM.T("Tempo"))
            ws.Cells(r, 9) = New Cell(LM.T("Punti"))

            r = 0
            Dim Sc As New Engine.Dati.DatiSottoclassifica
            ' With anno = A and current year Y, the date filter runs from 1 January of A to 1
            ' January of Y − 1.
            Sc.DataDa = New Date(anno, 1, 1)
            Sc.DataA = New Date(Date.Now.Date.Year - 1, 1, 1)
            Sc.Filtri = Enums.TypeFiltroSC.Data
            Sc.RicalcolaPunti = True
            Sc.Punteggio = Enums.PunteggiType.TPG
            For Each cat In categorie
                ' A category is skipped only when Filtri includes the Categoria flag and the name
                ' differs from Sc.Categoria.
                If ((Sc.Filtri And Enums.TypeFiltroSC.Categoria) = Enums.TypeFiltroSC.Categoria AndAlso cat.Nome <> Sc.Categoria) Then
                    Continue For
                End If
                ' cat.MyData must be a Dictionary(Of String, Object) holding a "TPG.punti" entry
                ' convertible to PunteggioPercorsoType. Otherwise the cast or the key lookup
                ' throws and the Catch below reports the failure.
                Sc.PercorsoPunteggio = CType(CType(cat.MyData, Dictionary(Of String, Object))("TPG.punti"), Enums.PunteggioPercorsoType)
                ' The subclassification builds this category's ranking over Me.Gara using the
                ' filter and scoring set above.
                Dim atls = Sc.GetPosizioni(Me.Gara, cat)
                For Each atl In atls
                    r += 1
                    ws.Cells(r, 0) = New Cell(atl.Categoria)
                    ' An athlete without a course gets an empty course cell.
                    Dim perc = Gara.GetPercorso(atl)
                    ws.Cells(r, 1) = New Cell(If(perc Is Nothing, "", perc.Nome))
                    ' Non-classified athletes show "-" instead of a position.
                    ws.Cells(r, 2) = New Cell(IIf(atl.Situazione = Obterex.Engine.Enums.TypeSituazione.CLA, atl.Posizione.ToString(), "-"))
                    ws.Cells(r, 3) = New Cell(atl.Tessera)
                    ws.Cells(r, 4) = New Cell(atl.GetNome())
                    ' Only the year of atl.Data is written, under the "Anno" header.
                    ws.Cells(r, 5) = New Cell(atl.Data.Year)
                    ws.Cells(r, 6) = New Cell(atl.CodiceSocieta)
                    ws.Cells(r, 7) = New Cell(atl.Societa)
                    If atl.Situazione = Enums.TypeSituazione.CLA Then
                        ws.Cells(r, 8) = New Cell(Obterex.Engine.Utils.Instance.TsToString(atl.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                    Else
                        ' Non-classified athletes show the text from GetSituazione in place of a
                        ' time.
                        ws.Cells(r, 8) = New Cell(Helpers.Instance.GetSituazione(atl.Situazione))
                    End If
                    ws.Cells(r, 9) = New Cell(atl.Punti)
                Next

            Next

            wb.Worksheets.Add(ws)
            AddWorkbookEmpty(wb)
            NPOIUtils.ConvertXLS(ws, percorsofile)
            Return True
        Catch ex As Exception
            ' Resets the cursor before showing the error dialog.
            Cursor.Current = Cursors.Default
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Information)
            Return False
        End Try
    End Function

#End Region

End Class
