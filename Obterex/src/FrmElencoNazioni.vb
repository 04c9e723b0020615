' Shows the list of nations in an editable grid, loading it either from the manager's
' database-backed dictionary or from the first worksheet of an .xls file, depending on
' UsaDatabase. The load path fills Griglie with one grid. The add, delete and import handlers all
' edit Griglie(0). On closing, the same flag picks the save path: rebuild the dictionary and write
' it to the database, or write a new workbook and reload it through the manager.
Imports SourceGrid

Friend Class FrmElencoNazioni
    ''' <summary>
    ''' Holds the grids built at load time; every handler works only on the first entry.
    ''' </summary>
    Private Griglie As New List(Of SourceGrid.Grid)

    Private Sub Open()
        Try
            ' Any failure opening or decoding the file is shown to the user and the form closes.
            Dim doc As ExcelLibrary.CompoundDocumentFormat.CompoundDocument = ExcelLibrary.CompoundDocumentFormat.CompoundDocument.Open(Engine.Managers.Elenchi.Instance.FileNazioni)
            Try
                LoadExcelSheets(doc)
            Finally
                ' Finally releases the compound document even when decoding throws.
                doc.Close()
            End Try
            doc = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Close()
        End Try
    End Sub

    Private Sub LoadExcelSheets(ByVal doc As ExcelLibrary.CompoundDocumentFormat.CompoundDocument)
        'This code loads an Excel spreadsheet (.xls) document
        'and writes the data to screen.

        Dim blockBook As Byte() = doc.GetStreamData("Workbook")
        ' A file with no "Workbook" stream leaves the tab control untouched and Griglie empty.
        If blockBook Is Nothing Then Return

        Dim book As ExcelLibrary.SpreadSheet.Workbook = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(New System.IO.MemoryStream(blockBook))

        tabControlSheets.TabPages.Clear()
        For Each sheet As ExcelLibrary.SpreadSheet.Worksheet In book.Worksheets
            'create the page and data grid view
            Dim page As New TabPage(sheet.Name)
            Dim grid As New SourceGrid.Grid
            grid.Dock = DockStyle.Fill
            ' Sizes the grid from the highest populated indexes, so a sheet whose last cell is at
            ' row 9, column 1 gets 10 rows and 2 columns.
            grid.Redim(sheet.Cells.LastRowIndex + 1, sheet.Cells.LastColIndex + 1)
            grid.FixedRows = 1

            'Populate columns in the first row with background color for column headers
            For Each cellPair As QiHe.CodeLib.Pair(Of QiHe.CodeLib.Pair(Of Integer, Integer), ExcelLibrary.SpreadSheet.Cell) In sheet.Cells
                ' Cells in sheet row 0 become fixed column headers; all others keep the runtime
                ' type of their value.
                If cellPair.Left.Left <> 0 Then
                    'put data in the cell
                    grid(cellPair.Left.Left, cellPair.Left.Right) = New Cells.Cell(cellPair.Right.Value, cellPair.Right.Value.GetType)

                Else
                    'make column header
                    grid(cellPair.Left.Left, cellPair.Left.Right) = New Cells.ColumnHeader(cellPair.Right.Value)
                End If

            Next
            grid.Columns(1).Width = 180

            'add page
            page.Controls.Add(grid)
            tabControlSheets.TabPages.Add(page)
            Griglie.Add(grid)

            ' Only the first worksheet is loaded; any later sheets are ignored.
            Exit For
        Next
    End Sub
    Private Sub Save()
        ' Without a loaded grid nothing is written, so the existing file stays as it was.
        If Griglie.Count <= 0 Then Return
        Dim book As New ExcelLibrary.SpreadSheet.Workbook
        Dim sheet As New ExcelLibrary.SpreadSheet.Worksheet("Nazioni")
        Dim cont As Integer = 0
        ' Starts at row 0, so the header row is written back like data. Rows with a null or empty
        ' code or name are skipped, and cont compacts the rest: if grid rows 0, 1 and 3 are valid,
        ' they land in sheet rows 0, 1 and 2.
        For riga As Integer = 0 To Griglie(0).RowsCount - 1
            If Griglie(0)(riga, 0).Value Is Nothing Then Continue For
            If Griglie(0)(riga, 1).Value Is Nothing Then Continue For
            If String.IsNullOrEmpty(Griglie(0)(riga, 0).Value) Then Continue For
            If String.IsNullOrEmpty(Griglie(0)(riga, 1).Value) Then Continue For
            sheet.Cells(cont, 0) = New ExcelLibrary.SpreadSheet.Cell(Griglie(0)(riga, 0).Value)
            sheet.Cells(cont, 1) = New ExcelLibrary.SpreadSheet.Cell(Griglie(0)(riga, 1).Value)
            cont += 1
        Next
        ' A second sheet named "Empty" is added, holding 201 empty-string cells in column 0.
        Dim sheetempty = New ExcelLibrary.SpreadSheet.Worksheet("Empty")
        For riga As Integer = 0 To 200
            sheetempty.Cells(riga, 0) = New ExcelLibrary.SpreadSheet.Cell("")
        Next


        book.Worksheets.Add(sheet)
        book.Worksheets.Add(sheetempty)

        ' Overwrites the manager's nations file with the rebuilt workbook.
        book.Save(Engine.Managers.Elenchi.Instance.FileNazioni)
    End Sub
    Private Sub CaricaElenco()
        tabControlSheets.TabPages.Clear()

        'create the page and data grid view
        Dim page As New TabPage(LM.T("Nazioni"))
        Dim grid As New Grid
        grid.Dock = DockStyle.Fill
        ' One extra row for the fixed header row above the entries.
        grid.Redim(Engine.Managers.Elenchi.Instance.Nazioni.Count + 1, 2)
        grid.FixedRows = 1

        'Populate columns in the first row with background color for column headers
        Dim i As Integer = 1
        grid(0, 0) = New Cells.ColumnHeader(LM.T("Codice"))
        grid(0, 1) = New Cells.ColumnHeader(LM.T("Nome"))
        ' Rows follow the dictionary's value order, starting just below the header.
        For Each elemento As Engine.Dati.ElencoNazione In Engine.Managers.Elenchi.Instance.Nazioni.Values
            grid(i, 0) = New Cells.Cell(elemento.Codice)
            grid(i, 1) = New Cells.Cell(elemento.Nome)
            i += 1
        Next
        grid.Columns(1).Width = 180


        'add page
        page.Controls.Add(grid)
        tabControlSheets.TabPages.Add(page)
        Griglie.Add(grid)
    End Sub

    Private Sub SalvaElenco()
        If Griglie.Count <= 0 Then Return
        ' The dictionary is rebuilt from the grid, so rows deleted in the grid disappear from it.
        Engine.Managers.Elenchi.Instance.Nazioni.Clear()

        ' Starts at 1 to skip the header row, and skips rows whose code or name is null or empty.
        For riga As Integer = 1 To Griglie(0).RowsCount - 1
            If Griglie(0)(riga, 0).Value Is Nothing Then Continue For
            If Griglie(0)(riga, 1).Value Is Nothing Then Continue For
            If String.IsNullOrEmpty(Griglie(0)(riga, 0).Value) Then Continue For
            If String.IsNullOrEmpty(Griglie(0)(riga, 1).Value) Then Continue For

            Dim nazioneNuova As New Engine.Dati.ElencoNazione
            nazioneNuova.Codice = CStr(Griglie(0)(riga, 0).Value)
            nazioneNuova.Nome = CStr(Griglie(0)(riga, 1).Value)
            ' Keyed by code, so when two rows share a code the later row wins.
            Engine.Managers.Elenchi.Instance.Nazioni(nazioneNuova.Codice) = nazioneNuova
        Next
        ' An empty result still leaves one entry, "ITA"/"Italia", in the dictionary.
        If Engine.Managers.Elenchi.Instance.Nazioni.Count <= 0 Then
            Dim nazioneNuova As New Engine.Dati.ElencoNazione
            nazioneNuova.Codice = "ITA"
            nazioneNuova.Nome = "Italia"
            Engine.Managers.Elenchi.Instance.Nazioni("ITA") = nazioneNuova

        End If
    End Sub

    Private Sub FrmElencoNazioni_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Database mode saves through the dictionary. File mode writes the .xls file and then has
        ' the manager reload its list from it.
        If Engine.Managers.Elenchi.Instance.UsaDatabase Then
            SalvaElenco()
            Engine.Managers.Elenchi.Instance.SalvaNazioniDB()
        Else
            Save()
            Engine.Managers.Elenchi.Instance.CaricaNazioni()
        End If
    End Sub

    Private Sub CmdAggiungi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdAggiungi.Click
        Dim nrighe As Integer = Griglie(0).RowsCount
        ' Appends a blank row after the last one and moves focus there for editing.
        Griglie(0).Rows.Insert(nrighe)

        Griglie(0)(nrighe, 0) = New Cells.Cell("", GetType(String))
        Griglie(0)(nrighe, 1) = New Cells.Cell("", GetType(String))
        Griglie(0).Selection.FocusRow(nrighe)
    End Sub


    Private Sub FrmElencoNazioni_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        ' The same flag also chooses the save path in FormClosing.
        If Engine.Managers.Elenchi.Instance.UsaDatabase Then
            CaricaElenco()
        Else
            Open()
        End If

    End Sub

    Private Sub CmdEsci_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub
    Private Sub cmdAggiungiIso_Click(sender As Object, e As EventArgs) Handles cmdAggiungiIso.Click
        Dim nazioni As New frmNazioniIso
        If nazioni.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Griglie(0) Is Nothing Then Exit Sub
            Dim riga As Integer = Griglie(0).RowsCount
            ' Grows the grid by the number of selected nations, and the loop fills the new rows.
            ' For example, 5 rows plus 3 selections gives 8 rows, filled at indexes 5 to 7.
            Griglie(0).Redim(riga + nazioni.NazioniSelezionate.Count, Griglie(0).ColumnsCount)
            For i As Integer = 0 To nazioni.NazioniSelezionate.Count - 1
                ' The code column takes the IOF, IOC or ISO alpha-3 code, whichever the dialog
                ' reports. If none of these matches, column 0 of the new row is left unset.
                Select Case nazioni.Codice
                    Case CodiceNazione.IOF
                        Griglie(0)(riga + i, 0) = New Cells.Cell(nazioni.NazioniSelezionate(i).IOF, GetType(String))
                    Case CodiceNazione.IOC
                        Griglie(0)(riga + i, 0) = New Cells.Cell(nazioni.NazioniSelezionate(i).IOC, GetType(String))
                    Case CodiceNazione.ISO
                        Griglie(0)(riga + i, 0) = New Cells.Cell(nazioni.NazioniSelezionate(i).IsoA3, GetType(String))
                End Select

                Griglie(0)(riga + i, 1) = New Cells.Cell(nazioni.NazioniSelezionate(i).Nome, GetType(String))
            Next
        End If
    End Sub
    Private Sub CmdElimina_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdElimina.Click
        ' Captures the RowInfo objects first and reads each Index at removal time. Earlier
        ' removals shift the positions of the rows after them.
        Dim rowsIndex() As Integer = Griglie(0).Selection.GetSelectionRegion().GetRowsIndex
        Dim rows(rowsIndex.Length - 1) As RowInfo
        For i As Integer = 0 To rows.Length - 1
            rows(i) = Griglie(0).Rows(rowsIndex(i))
        Next
        For Each r As RowInfo In rows
            Griglie(0).Rows.Remove(r.Index)
        Next
    End Sub

    Private Sub cmdEliminaTutto_Click(sender As Object, e As EventArgs) Handles cmdEliminaTutto.Click
        ' Keeps row 0, the header, and removes every row after it.
        Griglie(0).Rows.RemoveRange(1, Griglie(0).RowsCount - 1) ' Il primo serve per le didascalie
    End Sub
    Private Sub cmdAggiungiRegione_Click(sender As Object, e As EventArgs) Handles cmdAggiungiRegione.Click
        Dim nazioni As New frmRegioni
        If nazioni.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Griglie(0) Is Nothing Then Exit Sub
            Dim riga As Integer = Griglie(0).RowsCount
            Griglie(0).Redim(riga + nazioni.NazioniSelezionate.Count, Griglie(0).ColumnsCount)
            For i As Integer = 0 To nazioni.NazioniSelezionate.Count - 1

                ' Regions always use the ISO alpha-3 code in the code column.
                Griglie(0)(riga + i, 0) = New Cells.Cell(nazioni.NazioniSelezionate(i).IsoA3, GetType(String))


                Griglie(0)(riga + i, 1) = New Cells.Cell(nazioni.NazioniSelezionate(i).Nome, GetType(String))
            Next
        End If
    End Sub

    Private Sub FrmElencoNazioni_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        ' Opens help topic 1029 of the application help file.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1029")
    End Sub
End Class
