' Builds Excel exports of race results and club data from the current race `Gara` and the
' project's races. Each export writes a three-line title block (title with `StrVersione`, race
' description and date, creation time), a header row and one row per athlete or club. It then adds
' the sheet plus `AddWorkbookEmpty` and saves. Most exports save only the worksheet through
' `NPOIUtils.ConvertXLS`, while the WRE export saves the whole workbook with `workbook.Save`. The
' multi-race exports count closed races flagged `ClassificaMD` to size their per-race columns.
' Exceptions are caught and shown in a message box; only `ExpXLSElencoSocieta` reports failure to
' its caller, through its return value.
Imports Evnovo.Windows
Imports ExcelLibrary.SpreadSheet
Imports Microsoft.VisualBasic.Compatibility
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Utils
Imports Obterex.Langs
Imports Obterex.Prints.Utils
Imports Obterex.Utils

Partial Public Class ExpXls

#Region "SINGLETON"
#End Region

#Region "CLASSIFICA SINGOLA & SCRATCH"
    ''' <summary>
    ''' Exports the general classification of the current race. `classificaPunti` picks both the
    ''' source list (`ClassificaGeneralePunti` or `ClassificaGenerale`) and whether the last column
    ''' shows points or time.
    ''' </summary>
    Public Sub ExpXlsClassificaGenerale(percorsofile As String, classificaPunti As Boolean)

        ' The wait cursor is reset both in the Catch and after the Try block, so it returns to
        ' default whether the export succeeds or fails.
        Cursor.Current = Cursors.WaitCursor

        Try
            Dim workbook As New Workbook

            'foglio 1
            Dim worksheet As New Worksheet(LM.T("Classifica"))
            ' The format places the translated title before the version, giving e.g. "CLASSIFICA
            ' GENERALE - OBTEREX " followed by `StrVersione`.
            worksheet.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA GENERALE")))
            worksheet.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            worksheet.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            worksheet.Cells(3, 0) = New Cell("")

            'imposto la larghezza delle colonne
            worksheet.Cells.ColumnWidth(0) = 2700
            worksheet.Cells.ColumnWidth(1) = 2200
            worksheet.Cells.ColumnWidth(2) = 6000
            worksheet.Cells.ColumnWidth(3) = 7000
            worksheet.Cells.ColumnWidth(4) = COL_TEMPOPARTENZA_GARA

            ' The header goes on row 3 and overwrites the blank cell written just above. Each
            ' athlete increments row before writing, so data starts at row 4.
            Dim row As Integer = 3
            worksheet.Cells(row, 0) = New Cell(LM.T("Pos."))
            worksheet.Cells(row, 1) = New Cell(LM.T("Nome"))
            worksheet.Cells(row, 2) = New Cell(LM.T("Società"))
            worksheet.Cells(row, 3) = New Cell(LM.T("Categoria"))
            If classificaPunti Then
                worksheet.Cells(row, 4) = New Cell(LM.T("Punti"))
            Else
                worksheet.Cells(row, 4) = New Cell(LM.T("Tempo"))
            End If

            Dim lista As New List(Of DatiAtleta)
            If classificaPunti Then
                lista.AddRange(Gara.ClassificaGeneralePunti())
            Else
                lista.AddRange(Gara.ClassificaGenerale())
            End If

            For Each a As DatiAtleta In lista
                row += 1

                ' Only athletes whose situation is CLA get a position; all others show "-". `IIf`
                ' evaluates both branches, so `Posizione.ToString()` runs for every athlete.
                worksheet.Cells(row, 0) = New Cell(IIf((a.Situazione = Engine.Enums.TypeSituazione.CLA), a.Posizione.ToString(), "-"))
                worksheet.Cells(row, 1) = New Cell(a.GetNome())
                worksheet.Cells(row, 2) = New Cell(a.Societa)
                worksheet.Cells(row, 3) = New Cell(a.Categoria)
                If classificaPunti Then
                    If (a.Situazione = Engine.Enums.TypeSituazione.CLA) Then
                        ' With GSS scoring, a classified athlete flagged `GSSIndividuale` shows
                        ' the translated "Indiv." label instead of a points value.
                        If Me.Gara.TipoPunteggio = Enums.PunteggiType.GSS And a.GSSIndividuale Then
                            worksheet.Cells(row, 4) = New Cell(LM.T("Indiv."))
                        Else
                            worksheet.Cells(row, 4) = New Cell(Helpers.Instance.FormatPunteggio(a.Punti))
                        End If
                    Else
                        worksheet.Cells(row, 4) = New Cell("-")
                    End If
                Else
                    If a.Situazione = Engine.Enums.TypeSituazione.CLA Then
                        worksheet.Cells(row, 4) = New Cell(Engine.Utils.Instance.TsToString(a.TempoTotale, Obterex.MyEngine.Instance.Opzioni.StampaDecimi))
                    Else
                        ' In time mode a non-classified athlete shows the description of their
                        ' situation in place of a time.
                        worksheet.Cells(row, 4) = New Cell(Helpers.Instance.GetDescrizioneStato(a.Situazione))
                    End If
                End If
            Next

            workbook.Worksheets.Add(worksheet)
            AddWorkbookEmpty(workbook)

            'salvo il file
            NPOIUtils.ConvertXLS(worksheet, percorsofile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "CLASSIFICA MULTIGARA"
    ''' <summary>
    ''' Exports the multi-race classification in one block per category of the current race. Each
    ''' block has one column per counted race, then a total and a gap to the category's first
    ''' athlete. `circuito` sets the minimum-races threshold to zero.
    ''' </summary>
    Public Sub ExpXlsClassificaMD(percorsofile As String, classificaPunti As Boolean, circuito As Boolean)

        Cursor.Current = Cursors.WaitCursor

        Try
            Dim workbook As New Workbook

            'foglio 1
            Dim worksheet As New Worksheet(LM.T("Classifica"))
            worksheet.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA")))
            worksheet.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            worksheet.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            worksheet.Cells(3, 0) = New Cell("")

            ' Only races whose state is at least `GaraChiusa` and that have `ClassificaMD` set are
            ' counted. Their order in `garehead` fixes the order of the "Giorno n" columns.
            Dim gare_classificate As Integer = 0
            Dim garehead As New List(Of DatiGaraHeader)
            For Each g In MyEngine.Instance.Progetto.Gare
                If g.StatoGara >= Enums.TypeStatoGara.GaraChiusa Then
                    If g.ClassificaMD Then
                        garehead.Add(g)
                        gare_classificate += 1
                    End If
                End If
            Next
            ' `garescarto` is the minimum number of classified races needed for a position and
            ' totals. For example, 5 counted races with `GareScarto` = 2 gives 3. With `circuito`
            ' it becomes 0. If `GareScarto` exceeds the race count, the value goes negative.
            Dim garescarto As Integer = gare_classificate - GaraMain.GareScarto
            If circuito Then
                garescarto = 0
            End If

            'imposto la larghezza delle colonne
            worksheet.Cells.ColumnWidth(0) = 2700
            worksheet.Cells.ColumnWidth(1) = 4500
            worksheet.Cells.ColumnWidth(2) = 6000
            ' Race columns run from 3 to `gare_classificate + 2`. With 4 races they are columns
            ' 3–6, "Totale" lands in column 7 and "Diff." in column 8.
            For c As Integer = 3 To gare_classificate + 2
                worksheet.Cells.ColumnWidth(c) = COL_TEMPOPARTENZA_GARA
            Next

            Dim row As Integer = 3
            ' Each category block is a name row, a header row, the athlete rows and a trailing
            ' blank row. Because row starts at 3, the first category name overwrites the blank row
            ' 3.
            For Each c In Gara.Categorie.Values

                'stampo nome categoria
                worksheet.Cells(row, 0) = New Cell(c.Nome)
                row += 1

                'stampa intestazione colonne
                worksheet.Cells(row, 0) = New Cell(LM.T("Pos."))
                worksheet.Cells(row, 1) = New Cell(LM.T("Nome"))
                worksheet.Cells(row, 2) = New Cell(LM.T("Società"))
                For m = 1 To gare_classificate
                    worksheet.Cells(row, 2 + m) = New Cell(LM.T("Giorno {0}", m))
                Next
                worksheet.Cells(row, 3 + gare_classificate) = New Cell(LM.T("Totale"))
                worksheet.Cells(row, 4 + gare_classificate) = New Cell(LM.T("Diff."))

                ' The first athlete returned by `GetPosizioniMD` supplies the baseline time and
                ' points for the Diff column. The `prima` flag is re-created per category, so each
                ' category uses its own baseline.
                Dim prima As Boolean = True
                Dim tt_prima As TimeSpan
                Dim pt_prima As Double

                'prendo le posizioni di questa categoria
                For Each a As DatiAtleta In GaraMain.GetPosizioniMD(c, classificaPunti, circuito)
                    row += 1

                    If prima Then
                        tt_prima = a.TempoTotale
                        pt_prima = a.Punti
                        prima = False
                    End If

                    ' The position appears only if the athlete was classified in at least
                    ' `garescarto` races; otherwise "-" is shown.
                    worksheet.Cells(row, 0) = New Cell(IIf(a.GareClassificato >= garescarto, a.Posizione.ToString(), "-"))
                    worksheet.Cells(row, 1) = New Cell(a.GetNome())
                    worksheet.Cells(row, 2) = New Cell(a.Societa)

                    Dim cella As Integer = 3
                    ' An athlete with no per-race positions gets only position, name and club. The
                    ' race, total and diff cells stay empty.
                    If a.Posizioni Is Nothing Then
                        Continue For
                    End If

                    For Each g In garehead
                        Dim pos As DatiPosizione = Nothing
                        ' Positions are looked up by `IdGara`. A race the athlete did not run
                        ' writes an empty cell, so later columns stay aligned with the headers.
                        If a.Posizioni.TryGetValue(g.IdGara, pos) Then
                            'recupero tempo e posizione in gara
                            If pos.Situazione = Engine.Enums.TypeSituazione.CLA Then
                                If classificaPunti Then
                                    ' A classified result shows the value with the race position
                                    ' in parentheses, e.g. a time followed by " (3)".
                                    worksheet.Cells(row, cella) = New Cell(String.Format("{0} ({1})", Helpers.Instance.FormatPunteggio(pos.Punti), pos.Posizione))
                                Else
                                    worksheet.Cells(row, cella) = New Cell(String.Format("{0} ({1})", Engine.Utils.Instance.TsToString(pos.Tempo, Obterex.MyEngine.Instance.Opzioni.StampaDecimi), pos.Posizione))
                                End If
                            Else
                                If classificaPunti Then
                                    ' In points mode a non-classified result still shows its
                                    ' points, followed by the situation label in parentheses. Time
                                    ' mode shows only the status description.
                                    worksheet.Cells(row, cella) = New Cell(String.Format("{0} ({1})", Helpers.Instance.FormatPunteggio(pos.Punti), Helpers.Instance.GetSituazione(pos.Situazione)))
                                Else
                                    worksheet.Cells(row, cella) = New Cell(Helpers.Instance.GetDescrizioneStato(pos.Situazione))
                                End If
                            End If
                        Else
                            worksheet.Cells(row, cella) = New Cell("")
                        End If
                        cella += 1
                    Next

                    ' Athletes under the `garescarto` threshold keep their per-race cells but get
                    ' no total or diff.
                    If a.GareClassificato < garescarto Then
                        Continue For
                    End If

                    If classificaPunti Then
                        worksheet.Cells(row, cella) = New Cell(Helpers.Instance.FormatPunteggio(a.Punti))
                        cella += 1
                        ' The gap is this athlete's value minus the baseline athlete's, so the
                        ' first athlete of each category shows zero.
                        worksheet.Cells(row, cella) = New Cell(Helpers.Instance.FormatPunteggio(a.Punti - pt_prima))
                    Else
                        worksheet.Cells(row, cella) = New Cell(Engine.Utils.Instance.TsToString(a.TempoTotale, Obterex.MyEngine.Instance.Opzioni.StampaDecimi))
                        cella += 1
                        worksheet.Cells(row, cella) = New Cell(Engine.Utils.Instance.TsToString(a.TempoTotale - tt_prima, Obterex.MyEngine.Instance.Opzioni.StampaDecimi))
                    End If

                Next

                ' Writing an empty cell on the next row leaves a blank separator line before the
                ' next category.
                row += 1
                worksheet.Cells(row, 0) = New Cell("")
            Next

            workbook.Worksheets.Add(worksheet)
            AddWorkbookEmpty(workbook)

            'salvo il file
            NPOIUtils.ConvertXLS(worksheet, percorsofile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "SOTTOCLASSIFICHE"
    ''' <summary>
    ''' Exports several subclassifications onto one sheet, one block per subclassification or per
    ''' category. Each `DatiSottoclassifica` takes one of three paths: general, points without
    ''' category, or per-category positions. Every block is written through
    ''' `EsportaClassificaAtleti` with the current row.
    ''' </summary>
    Public Sub ExpXlsSottoClassifiche(percorsofile As String, scs As List(Of DatiSottoclassifica))

        Try
            Dim workbook As New Workbook

            'foglio 1
            Dim worksheet As New Worksheet(LM.T("Classifica"))
            worksheet.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("SOTTOCLASSIFICA")))
            worksheet.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            worksheet.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            worksheet.Cells(3, 0) = New Cell("")

            'imposto la larghezza delle colonne
            worksheet.Cells.ColumnWidth(0) = COL_SITUAZIONE_GARA
            worksheet.Cells.ColumnWidth(1) = 5000
            worksheet.Cells.ColumnWidth(2) = COL_SITUAZIONE_GARA
            worksheet.Cells.ColumnWidth(3) = 10000
            worksheet.Cells.ColumnWidth(4) = 5000
            worksheet.Cells.ColumnWidth(5) = 3000

            Dim ListaAtleti As List(Of DatiAtleta)

            ' Starting at row 4 leaves row 3 as the blank line written in the title block.
            Dim row As Integer = 4
            For Each sc As DatiSottoclassifica In scs

                If sc.ClassificaGenerale Then
                    'classifica generale
                    ListaAtleti = sc.GetPosizioniGenerale(Gara)
                    EsportaClassificaAtleti(worksheet, sc.Nome, ListaAtleti, row)
                ElseIf sc.ClassificaPunti Then
                    'classifica senza categoria
                    ListaAtleti = sc.GetPosizioniGeneralePunti(Gara)
                    ' An empty list is skipped only when the `NonStampareCatVuote` option is on.
                    ' The general-classification branch above has no such check.
                    If ListaAtleti.Count <= 0 AndAlso MyEngine.Instance.Opzioni.NonStampareCatVuote Then
                        Continue For
                    End If
                    EsportaClassificaAtleti(worksheet, sc.Nome, ListaAtleti, row)

                Else

                    'E' possibile che debba stampare più categorie in base al filtro
                    Dim blocco As String = sc.Nome
                    ' When the Categoria bit is set in `sc.Filtri`, only the category whose name
                    ' equals `sc.Categoria` is exported. Otherwise every category of the race gets
                    ' its own block.
                    For Each c As DatiCategoria In Gara.Categorie.Values
                        If (sc.Filtri And Enums.TypeFiltroSC.Categoria) = Enums.TypeFiltroSC.Categoria Then
                            If c.Nome <> sc.Categoria Then
                                Continue For
                            End If
                        End If

                        ListaAtleti = sc.GetPosizioni(Gara, c)
                        If ListaAtleti.Count <= 0 AndAlso MyEngine.Instance.Opzioni.NonStampareCatVuote Then
                            Continue For
                        End If

                        ' `sc.Nome` is changed temporarily so the block title reads
                        ' "subclassification - category". The original name is kept in `blocco`.
                        sc.Nome = String.Format("{0} - {1}", blocco, c.Nome)
                        EsportaClassificaAtleti(worksheet, sc.Nome, ListaAtleti, row)
                    Next
                    ' Restoring the name leaves the caller's `DatiSottoclassifica` with its
                    ' original `Nome` once the loop ends normally.
                    sc.Nome = blocco
                End If

            Next

            workbook.Worksheets.Add(worksheet)
            AddWorkbookEmpty(workbook)

            'salvo il file
            NPOIUtils.ConvertXLS(worksheet, percorsofile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "WRE"
    ''' <summary>
    ''' Builds one worksheet per category with `EsportaClassificaWRECategoria`, in the order of the
    ''' list. It saves the whole workbook with `workbook.Save` rather than through `NPOIUtils`.
    ''' </summary>
    Public Sub ExpXlsClassificaWRE(percorsofile As String, categorie As List(Of DatiCategoria))

        Try

            Dim workbook As New Workbook
            For Each c As DatiCategoria In categorie
                workbook.Worksheets.Add(EsportaClassificaWRECategoria(c))
            Next
            AddWorkbookEmpty(workbook)

            'salvo il file
            workbook.Save(percorsofile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try


    End Sub

#End Region

#Region "CLASSIFICA SOCIETA"
    ''' <summary>
    ''' Exports the clubs' multi-race standings: a position, the club label, points for each counted
    ''' race and the total.
    ''' </summary>
    Public Sub ExpXlsClassificaSocietaMD(percorsofile As String)

        Try
            Dim workbook As New Workbook

            'foglio 1
            Dim worksheet As New Worksheet(LM.T("Classifica"))
            worksheet.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA SOCIETA'")))
            worksheet.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            worksheet.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            worksheet.Cells(3, 0) = New Cell("")

            ' The race selection repeats the rule used for the athlete multi-race export. It keeps
            ' closed races flagged `ClassificaMD`, so the "Giorno n" numbering matches between the
            ' two exports.
            Dim gare_classificate As Integer = 0
            Dim garehead As New List(Of DatiGaraHeader)
            For Each g In MyEngine.Instance.Progetto.Gare
                If g.StatoGara >= Enums.TypeStatoGara.GaraChiusa Then
                    If g.ClassificaMD Then
                        garehead.Add(g)
                        gare_classificate += 1
                    End If
                End If
            Next
            Dim garescarto As Integer = gare_classificate - GaraMain.GareScarto

            'imposto la larghezza delle colonne
            worksheet.Cells.ColumnWidth(0) = 2700
            worksheet.Cells.ColumnWidth(1) = 12000
            ' Race columns run from 2 to `gare_classificate + 1`, and "Totale" follows at
            ' `gare_classificate + 2`. With 3 races the total lands in column 5.
            For c As Integer = 2 To gare_classificate + 1
                worksheet.Cells.ColumnWidth(c) = 2700
            Next

            Dim row As Integer = 3
            worksheet.Cells(row, 0) = New Cell(LM.T("Pos."))
            worksheet.Cells(row, 1) = New Cell(LM.T("Società"))
            For m = 1 To gare_classificate
                worksheet.Cells(row, 1 + m) = New Cell(LM.T("Giorno {0}", m))
            Next
            worksheet.Cells(row, 2 + gare_classificate) = New Cell(LM.T("Totale"))

            ' The club label comes from `a.ToString()`. Rows follow the order returned by
            ' `GetClassificaGeneraleSocieta`.
            For Each a As DatiSocietaMD In GaraMain.GetClassificaGeneraleSocieta()
                row += 1

                worksheet.Cells(row, 0) = New Cell(a.Posizione)
                worksheet.Cells(row, 1) = New Cell(a.ToString())

                Dim cella As Integer = 2

                For Each g In garehead

                    ' `garehead` already holds only `ClassificaMD` races, so this check skips
                    ' nothing and each row's cells line up with the header columns.
                    If Not g.ClassificaMD Then
                        Continue For
                    End If

                    ' Points are read by `IdGara` without a presence check, unlike the
                    ' `TryGetValue` used for athletes. Any exception raised here ends in the Catch
                    ' below.
                    worksheet.Cells(row, cella) = New Cell(a.Punti.Item(g.IdGara))
                    cella += 1
                Next

                worksheet.Cells(row, cella) = New Cell(a.PuntiTotali)
            Next

            workbook.Worksheets.Add(worksheet)
            AddWorkbookEmpty(workbook)

            'salvo il file
            NPOIUtils.ConvertXLS(worksheet, percorsofile)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

#End Region

#Region "ELENCHI"
    ''' <summary>
    ''' Exports the clubs registered for the current race with their fee due and amount collected,
    ''' plus a totals row. Returns True on success, or False after showing the error message.
    ''' </summary>
    Public Function ExpXLSElencoSocieta(ByRef StrPercorsoFile As String) As Boolean

        Try
            'creo il workbook e le prime 3 righe
            Dim workbook As New Workbook

            'foglio 1
            Dim worksheet As New Worksheet(LM.T("Società"))
            worksheet.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("ELENCO SOCIETA'")))
            worksheet.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            worksheet.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            worksheet.Cells(3, 0) = New Cell("")

            worksheet.Cells.ColumnWidth(0) = 1600
            worksheet.Cells.ColumnWidth(1) = 1600
            worksheet.Cells.ColumnWidth(2) = 12000
            worksheet.Cells.ColumnWidth(3) = COL_SITUAZIONE_GARA
            worksheet.Cells.ColumnWidth(4) = COL_SITUAZIONE_GARA

            Dim squadre As List(Of DatiSocieta) = Gara.GetSocietaIscritte()

            Dim row As Integer = 3
            ' Moving to row 4 before the header keeps row 3 as the blank line of the title block.
            row += 1
            worksheet.Cells(row, 0) = New Cell(LM.T("Naz"))
            worksheet.Cells(row, 1) = New Cell(LM.T("Cod."))
            worksheet.Cells(row, 2) = New Cell(LM.T("Società"))
            worksheet.Cells(row, 3) = New Cell(LM.T("Quota"))
            worksheet.Cells(row, 4) = New Cell(LM.T("Incassato"))

            ' `tq` accumulates fees due (`Quota`) and `tp` amounts paid (`QuotaPagato`). Both are
            ' written in the totals row.
            Dim tq As Double = 0
            Dim tp As Double = 0
            For Each a As DatiSocieta In squadre
                row += 1
                tp += a.QuotaPagato
                tq += a.Quota

                worksheet.Cells(row, 0) = New Cell(a.Nazione)
                ' `VB6.Format` with "0000" zero-pads the club code to at least four digits, e.g.
                ' 42 becomes "0042".
                worksheet.Cells(row, 1) = New Cell(VB6.Format(a.Codice, "0000"))
                worksheet.Cells(row, 2) = New Cell(a.Nome)
                worksheet.Cells(row, 3) = New Cell(a.Quota)
                worksheet.Cells(row, 4) = New Cell(a.QuotaPagato)
            Next
            ' Advancing by two leaves one empty row between the last club and the totals.
            row += 2
            worksheet.Cells(row, 2) = New Cell(LM.T("Totale"))
            worksheet.Cells(row, 3) = New Cell(tq)
            worksheet.Cells(row, 4) = New Cell(tp)

            workbook.Worksheets.Add(worksheet)
            AddWorkbookEmpty(workbook)

            'salvo il file
            NPOIUtils.ConvertXLS(worksheet, StrPercorsoFile)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return False
        End Try

        Return True

    End Function

#End Region

End Class
