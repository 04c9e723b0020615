' Builds result spreadsheets for a race held in the shared Gara object and writes each one to the
' path it is given. Four public entry points each fill a single "Classifica" worksheet. One export
' is by course, one is a pursuit results list by category, and one lists placings by nation, which
' first checks whether the race is a relay and then passes to a singles or relay variant. Every
' export follows the same order: fill the cells, add the sheet to a Workbook, call
' AddWorkbookEmpty, then pass the worksheet to NPOIUtils.ConvertXLS. Any exception is shown in a
' message box instead of being raised.
Imports Evnovo.Windows
Imports ExcelLibrary.CompoundDocumentFormat
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.IO

Partial Public Class ExpXls

    ''' <summary>
    ''' Exports one row per athlete, grouped by course rather than by category, with a header row at
    ''' row 0 and data from row 1. Returns True once ConvertXLS completes, or False after showing
    ''' the error.
    ''' </summary>
    Public Function ExpXlsClassificaTPLP(ByVal percorsofile As String) As Boolean
        Try
            Dim Workbook As New Workbook
            Dim Worksheet As New Worksheet(LM.T("Classifica"))

            Dim riga As Integer = 0
            Worksheet.Cells.ColumnWidth(0) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(1) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(2) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(3) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(4) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(5) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(6) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(7) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(8) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells(riga, 0) = New Cell(LM.T("Percorso"))
            Worksheet.Cells(riga, 1) = New Cell(LM.T("Tessera"))
            Worksheet.Cells(riga, 2) = New Cell(LM.T("Nome"))
            Worksheet.Cells(riga, 3) = New Cell(LM.T("Società"))
            Worksheet.Cells(riga, 4) = New Cell(LM.T("Data"))
            Worksheet.Cells(riga, 5) = New Cell(LM.T("M/F"))
            Worksheet.Cells(riga, 6) = New Cell(LM.T("Anno"))
            Worksheet.Cells(riga, 7) = New Cell(LM.T("Tempo"))
            Worksheet.Cells(riga, 8) = New Cell(LM.T("Posizione"))
            riga = 0


            ' This sub-classification object is configured here but not passed to any call below.
            Dim sottoclassifica As New Dati.DatiSottoclassifica
            sottoclassifica.Filtri = 0
            sottoclassifica.RicalcolaPunti = False
            sottoclassifica.Punteggio = Enums.PunteggiType.Nessuno

            ' Categories that run on the same course share one list. Their athletes are merged
            ' before positions are taken, so a course used by two categories is ranked as a single
            ' group.
            Dim ordineranking As New Dictionary(Of Dati.DatiPercorso, List(Of Dati.DatiAtleta))
            For Each categoria As Dati.DatiCategoria In Gara.Categorie.Values
                Dim percorso As Dati.DatiPercorso = Gara.GetPercorso(categoria)
                ' Categories with no course are left out of the export entirely.
                If percorso Is Nothing Then Continue For
                Dim listaatleti As List(Of Dati.DatiAtleta) = Nothing
                If Not ordineranking.TryGetValue(percorso, listaatleti) Then
                    listaatleti = New List(Of Dati.DatiAtleta)
                    ordineranking(percorso) = listaatleti
                End If
                For Each atleta As Dati.DatiAtleta In Gara.GetAtletiCategoria(categoria)
                    listaatleti.Add(atleta)
                Next
            Next

            For Each percorso As Dati.DatiPercorso In ordineranking.Keys
                Dim atleti As List(Of Dati.DatiAtleta) = ordineranking(percorso)
                ' GetPosizioni gets the merged list and returns the list that is written out. The
                ' rows follow its order, not the order in which categories were gathered.
                atleti = Gara.GetPosizioni(atleti)
                For Each atleta As Dati.DatiAtleta In atleti
                    ' riga was left at the header row, so the increment comes before each write
                    ' and the first athlete lands on row 1.
                    riga += 1
                    Worksheet.Cells(riga, 0) = New Cell(percorso.Nome)
                    Worksheet.Cells(riga, 1) = New Cell(atleta.Tessera)
                    Worksheet.Cells(riga, 2) = New Cell(atleta.GetNome)
                    Worksheet.Cells(riga, 3) = New Cell(atleta.Societa)
                    ' The birth date is written as a date cell with a day/month/year display
                    ' format, and column 6 repeats just its year.
                    Worksheet.Cells(riga, 4) = New Cell(atleta.Data, "DD\/MM\/YYYY")
                    Worksheet.Cells(riga, 5) = New Cell(atleta.SessoEditor)
                    Worksheet.Cells(riga, 6) = New Cell(atleta.Data.Year)
                    ' Only classified athletes (CLA) get a formatted total time. Any other status
                    ' is written as its text label from GetSituazioneString.
                    If atleta.Situazione = Enums.TypeSituazione.CLA Then
                        Worksheet.Cells(riga, 7) = New Cell(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                    Else
                        Worksheet.Cells(riga, 7) = New Cell(Utils.Instance.GetSituazioneString(atleta.Situazione))
                    End If
                    ' The position cell is blank for anyone not classified. IIf evaluates both
                    ' branches, so Posizione.ToString runs for every athlete either way.
                    Worksheet.Cells(riga, 8) = New Cell(IIf(atleta.Situazione = Enums.TypeSituazione.CLA, atleta.Posizione.ToString, ""))
                Next
            Next


            Workbook.Worksheets.Add(Worksheet)
            AddWorkbookEmpty(Workbook)
            NPOIUtils.ConvertXLS(Worksheet, percorsofile)
            Return True
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the pursuit results, one block per category, below a three-line title. Unlike the
    ''' other exports it returns nothing: failure is reported only through the message box. The
    ''' cursor is reset to default after the Try block whether or not an error occurred.
    ''' </summary>
    Public Sub ExpXlsClassificaPursuit(ByVal percorsofile As String)
        Try
            Dim Workbook As New Workbook
            Dim Worksheet As New Worksheet(LM.T("Classifica"))

            ' The title rows hold the product name with StrVersione, the race description and long
            ' date, and the creation timestamp.
            Worksheet.Cells(0, 0) = New Cell(String.Format("{1} - OBTEREX {0}", StrVersione, LM.T("CLASSIFICA")))
            Worksheet.Cells(1, 0) = New Cell(String.Format("{0}     {2}: {1}", Gara.DescrizioneGara, Gara.DataGara.ToString("D"), LM.T("Data")))
            Worksheet.Cells(2, 0) = New Cell(String.Format("{1}: {0}", Date.Now.ToString("G"), LM.T("Data creazione")))
            Worksheet.Cells(3, 0) = New Cell("")
            Worksheet.Cells.ColumnWidth(0) = 2700
            Worksheet.Cells.ColumnWidth(1) = 2200
            Worksheet.Cells.ColumnWidth(2) = 6000
            Worksheet.Cells.ColumnWidth(3) = 7000
            Worksheet.Cells.ColumnWidth(4) = 7000
            Worksheet.Cells.ColumnWidth(5) = 7000

            ' Starting at row 3 means the first category name is written over the blank cell
            ' placed there just above.
            Dim riga As Integer = 3
            For Each categoria As Dati.DatiCategoria In Gara.Categorie.Values
                ' Each block is a category-name row, then a column header row, then one row per
                ' athlete.
                Worksheet.Cells(riga, 0) = New Cell(categoria.Nome)
                riga += 1
                Worksheet.Cells(riga, 0) = New Cell(LM.T("Pos."))
                Worksheet.Cells(riga, 1) = New Cell(LM.T("Nome"))
                Worksheet.Cells(riga, 2) = New Cell(LM.T("Società"))
                Worksheet.Cells(riga, 3) = New Cell(LM.T("Qualificazione"))
                Worksheet.Cells(riga, 4) = New Cell(LM.T("Tempo"))
                Worksheet.Cells(riga, 5) = New Cell(LM.T("Totale"))
                For Each atleta As Dati.DatiAtleta In Gara.GetPosizioniPursuit(categoria)
                    riga += 1
                    ' Column 0 shows the position for classified athletes and otherwise the status
                    ' text from Helpers.GetSituazione, so the column mixes numbers and labels.
                    Worksheet.Cells(riga, 0) = New Cell(IIf(atleta.Situazione = Enums.TypeSituazione.CLA, atleta.Posizione.ToString, Helpers.Instance.GetSituazione(atleta.Situazione)))
                    Worksheet.Cells(riga, 1) = New Cell(atleta.GetNome)
                    Worksheet.Cells(riga, 2) = New Cell(atleta.Societa)
                    ' The qualification time is shown only when its Hours part is below
                    ' COL_CODICESOCIETA; otherwise the cell is left empty.
                    If atleta.TempoQualificazione.Hours < COL_CODICESOCIETA Then
                        Worksheet.Cells(riga, 3) = New Cell(Utils.Instance.TsToString(atleta.TempoQualificazione, MyEngine.Instance.Opzioni.StampaDecimi))
                    Else
                        Worksheet.Cells(riga, 3) = New Cell("")
                    End If
                    If atleta.Situazione = Enums.TypeSituazione.CLA Then
                        Worksheet.Cells(riga, 4) = New Cell(Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi))
                    Else
                        Worksheet.Cells(riga, 4) = New Cell("")
                    End If
                    ' The pursuit total needs both conditions: the athlete is classified, and the
                    ' qualification time passes the same hours test as column 3. Failing either
                    ' leaves the cell blank.
                    If atleta.Situazione = Enums.TypeSituazione.CLA AndAlso atleta.TempoQualificazione.Hours < COL_CODICESOCIETA Then
                        Worksheet.Cells(riga, 5) = New Cell(Utils.Instance.TsToString(atleta.TempoPursuit, MyEngine.Instance.Opzioni.StampaDecimi))
                    Else
                        Worksheet.Cells(riga, 5) = New Cell("")
                    End If
                Next
                ' This blank row is also where the next category's name is written. It stays empty
                ' only after the last category.
                riga += 1
                Worksheet.Cells(riga, 0) = New Cell("")
            Next

            Workbook.Worksheets.Add(Worksheet)
            AddWorkbookEmpty(Workbook)
            NPOIUtils.ConvertXLS(Worksheet, percorsofile)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Picks the relay or individual placings layout from Gara.TipoGara. Both produce the same
    ''' columns and return the same success flag.
    ''' </summary>
    Public Function ExpXlsPiazzamentiJWOC(ByVal percorsofile As String) As Boolean
        If Gara.TipoGara = Enums.TypeGara.Staffetta Then
            Return ExpXlsPiazzamentiJWOCStaffetta(percorsofile)
        Else
            Return ExpXlsPiazzamentiJWOCSingoli(percorsofile)
        End If
    End Function

    ''' <summary>
    ''' Lists, for each category, every nation code that appears in the results, followed by the
    ''' positions its classified athletes reached.
    ''' </summary>
    Private Function ExpXlsPiazzamentiJWOCSingoli(ByVal percorsofile As String) As Boolean
        Try


            Dim Workbook As New Workbook
            Dim Worksheet As New Worksheet(LM.T("Classifica"))

            Dim riga As Integer = 0
            Worksheet.Cells.ColumnWidth(0) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(1) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(2) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells(riga, 0) = New Cell(LM.T("Categoria"))
            Worksheet.Cells(riga, 1) = New Cell(LM.T("Nazione"))
            Worksheet.Cells(riga, 2) = New Cell(LM.T("Codice"))
            ' The header gets labels P1 through P COL_TEMPOTOTALE_CL_SIT in columns 3 onward. The
            ' data rows below are not limited to that count.
            For i = 1 To COL_TEMPOTOTALE_CL_SIT
                Worksheet.Cells(riga, 2 + i) = New Cell(String.Format("P{0}", i))
            Next

            For Each categoria As Dati.DatiCategoria In Gara.Categorie.Values
                Dim classifica As New Dictionary(Of String, List(Of Integer))
                Dim nomi As New Dictionary(Of String, String)

                For Each atleta In Gara.GetPosizioni(categoria, False)
                    ' The display name is taken from the first athlete seen with each nation code;
                    ' later athletes with the same code do not change it.
                    If Not classifica.ContainsKey(atleta.NazioneSocieta) Then
                        classifica(atleta.NazioneSocieta) = New List(Of Integer)
                        nomi(atleta.NazioneSocieta) = atleta.Societa
                    End If
                    ' A nation is given a row even when none of its athletes is classified. Its
                    ' position list then stays empty and only the first three columns are filled.
                    If atleta.Situazione = Enums.TypeSituazione.CLA Then
                        classifica(atleta.NazioneSocieta).Add(atleta.Posizione)
                    End If
                Next

                Dim listasocieta As New List(Of String)
                listasocieta.AddRange(classifica.Keys)
                ' Nation rows within a category are sorted by code with the default string
                ' comparer, so the row order does not depend on results order.
                listasocieta.Sort()

                For Each societa As String In listasocieta
                    riga += 1
                    Worksheet.Cells(riga, 0) = New Cell(categoria.Nome)
                    Worksheet.Cells(riga, 1) = New Cell(nomi(societa))
                    Worksheet.Cells(riga, 2) = New Cell(societa)
                    Dim l As List(Of Integer) = classifica(societa)
                    ' Positions are sorted ascending so P1 holds the best placing. For example,
                    ' positions 7, 2, 15 are written as 2, 7, 15 in columns 3, 4, 5.
                    l.Sort()
                    Dim max As Integer = l.Count - 1
                    For i = 0 To max
                        Worksheet.Cells(riga, 3 + i) = New Cell(l(i))
                    Next
                Next

            Next

            Workbook.Worksheets.Add(Worksheet)
            AddWorkbookEmpty(Workbook)
            NPOIUtils.ConvertXLS(Worksheet, percorsofile)
            Return True
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Relay version of the placings export. It reads teams from GetClassificaStaffette and
    ''' otherwise builds the same sheet as the individual version.
    ''' </summary>
    Private Function ExpXlsPiazzamentiJWOCStaffetta(ByVal percorsofile As String) As Boolean
        Try


            Dim Workbook As New Workbook
            Dim Worksheet As New Worksheet(LM.T("Classifica"))

            Dim riga As Integer = 0
            Worksheet.Cells.ColumnWidth(0) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(1) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells.ColumnWidth(2) = COL_TEMPOPARTENZA_GARA
            Worksheet.Cells(riga, 0) = New Cell(LM.T("Categoria"))
            Worksheet.Cells(riga, 1) = New Cell(LM.T("Nazione"))
            Worksheet.Cells(riga, 2) = New Cell(LM.T("Codice"))
            For i = 1 To COL_TEMPOTOTALE_CL_SIT
                Worksheet.Cells(riga, 2 + i) = New Cell(String.Format("P{0}", i))
            Next

            For Each categoria As Dati.DatiCategoria In Gara.Categorie.Values
                Dim classifica As New Dictionary(Of String, List(Of Integer))
                Dim nomi As New Dictionary(Of String, String)

                For Each staffetta In Gara.GetClassificaStaffette(categoria)
                    ' Teams whose members are not all from one club are skipped, because they
                    ' cannot be credited to a single nation code.
                    If Not staffetta.StessaSocieta Then Continue For
                    If Not classifica.ContainsKey(staffetta.NazioneSocieta) Then
                        classifica(staffetta.NazioneSocieta) = New List(Of Integer)
                        ' The nation name comes from the team's GetNomeSocieta, taken from the
                        ' first team seen for each code.
                        nomi(staffetta.NazioneSocieta) = staffetta.GetNomeSocieta
                    End If
                    ' As in the individual export, only classified teams add a position, but any
                    ' team that passed the club check still gives its nation a row.
                    If staffetta.Situazione = Enums.TypeSituazione.CLA Then
                        classifica(staffetta.NazioneSocieta).Add(staffetta.Posizione)
                    End If
                Next

                Dim listasocieta As New List(Of String)
                listasocieta.AddRange(classifica.Keys)
                listasocieta.Sort()

                For Each societa As String In listasocieta
                    riga += 1
                    Worksheet.Cells(riga, 0) = New Cell(categoria.Nome)
                    Worksheet.Cells(riga, 1) = New Cell(nomi(societa))
                    Worksheet.Cells(riga, 2) = New Cell(societa)
                    Dim l As List(Of Integer) = classifica(societa)
                    ' Sorting in place changes the list held in the dictionary, which is only used
                    ' for this one row.
                    l.Sort()
                    Dim max As Integer = l.Count - 1
                    For i = 0 To max
                        Worksheet.Cells(riga, 3 + i) = New Cell(l(i))
                    Next
                Next

            Next

            Workbook.Worksheets.Add(Worksheet)
            AddWorkbookEmpty(Workbook)
            NPOIUtils.ConvertXLS(Worksheet, percorsofile)
            Return True
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return False
        End Try
    End Function

End Class
