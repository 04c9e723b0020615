' Edits athlete lists kept as sheets of one binary spreadsheet file, showing each sheet as a tab
' with its own grid. Griglie maps each sheet or tab name to its grid. IdGriglia follows the
' selected tab, so the Griglia property resolves the grid that every row command and import acts
' on. The form loads the file when it opens and writes all grids back when it closes, then has
' Elenchi reload the athletes. Imports from another spreadsheet, a database table, a competitor
' list file or a download all fill the active grid with the same eight columns, using the shared
' date, society and nationality editors for columns 3, 5 and 6.
Imports Evnovo.Vb
Imports Evnovo.Windows
Imports Obterex.Impex
Imports System.ComponentModel
Imports Obterex.Engine
Imports Obterex.Engine.Managers

Partial Friend Class FrmElencoAtleti
    Private Sub Open()
        Try
            ' The file path comes from Elenchi. Any failure while opening or decoding, including a
            ' missing file, lands in the Catch below, and the inner Finally closes the document
            ' first.
            Dim doc As ExcelLibrary.CompoundDocumentFormat.CompoundDocument = ExcelLibrary.CompoundDocumentFormat.CompoundDocument.Open(Elenchi.Instance.FileAtleti)
            Try
                LoadExcelSheets(doc)
            Finally
                doc.Close()
            End Try
            doc = Nothing
        Catch ex As Exception
            ' Close raises FormClosing, which runs Save. Griglie is cleared first, so Save leaves
            ' the file as it is.
            MessageBox.Show(ex.Message)
            Me.Griglie.Clear()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Builds one tab and grid per sheet from the "Workbook" stream and registers each grid in
    ''' Griglie under the sheet name.
    ''' </summary>
    Private Sub LoadExcelSheets(ByVal doc As ExcelLibrary.CompoundDocumentFormat.CompoundDocument)
        Dim bytes As Byte() = doc.GetStreamData("Workbook")
        ' Returning before the tabs are cleared leaves Griglie empty, so the later Save writes
        ' nothing.
        If bytes Is Nothing Then
            Exit Sub
        End If

        Dim book As ExcelLibrary.SpreadSheet.Workbook = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(New System.IO.MemoryStream(bytes))

        tabControlSheets.TabPages.Clear()

        Dim first As Boolean = True
        For Each sheet As ExcelLibrary.SpreadSheet.Worksheet In book.Worksheets
            ' "Empty" is the filler sheet that Save appends, so it never becomes an editable list.
            If sheet.Name = "Empty" Then
                Continue For
            End If

            Dim page As New TabPage(sheet.Name)
            Dim grid As New SourceGrid.Grid
            grid.Dock = DockStyle.Fill
            ' Indexes are zero-based, so a sheet whose cells reach row 10 and column 7 gives an 11
            ' by 8 grid.
            grid.Redim(sheet.Cells.LastRowIndex + 1, sheet.Cells.LastColIndex + 1)
            ' Sheet row 0 holds the column titles, so it becomes a fixed header row that does not
            ' scroll and is not treated as data.
            grid.FixedRows = 1

            For Each pair As QiHe.CodeLib.Pair(Of QiHe.CodeLib.Pair(Of Integer, Integer), ExcelLibrary.SpreadSheet.Cell) In sheet.Cells
                ' pair.Left is the (row, column) position and pair.Right is the cell.
                If pair.Left.Left = 0 Then
                    grid(pair.Left.Left, pair.Left.Right) = New SourceGrid.Cells.ColumnHeader(pair.Right.Value)
                Else
                    Select Case pair.Left.Right
                        ' Plain columns get an editor chosen from the runtime type of the stored
                        ' value, so a numeric cell stays numeric when edited.
                        Case 0, 1, 2, 4, 7
                            grid.Item(pair.Left.Left, pair.Left.Right) = New SourceGrid.Cells.Cell(pair.Right.Value, pair.Right.Value.GetType)
                        ' Column 3 is read through DateTimeValue so the stored value comes back as
                        ' a date for the shared date picker.
                        Case 3
                            'data
                            grid(pair.Left.Left, pair.Left.Right) = New SourceGrid.Cells.Cell(pair.Right.DateTimeValue, _
                            Me.DateEditor)
                        ' Columns 5 and 6 use the combo editors shared by all grids. Cells in
                        ' columns 8 and above match no Case and stay empty.
                        Case 5
                            'soc
                            grid(pair.Left.Left, pair.Left.Right) = New SourceGrid.Cells.Cell(pair.Right.Value, _
                            Me.SocEditor)
                        Case 6
                            'naz
                            grid(pair.Left.Left, pair.Left.Right) = New SourceGrid.Cells.Cell(pair.Right.Value, _
                            Me.NazEditor)
                    End Select
                End If
            Next

            ' Fixed widths are applied only when the sheet has at least eight columns. Narrower
            ' grids keep the default widths.
            If grid.ColumnsCount >= 8 Then
                grid.Columns.Item(0).Width = 50
                grid.Columns.Item(1).Width = 80
                grid.Columns.Item(2).Width = 70
                grid.Columns.Item(3).Width = 90
                grid.Columns.Item(4).Width = 50
                grid.Columns.Item(5).Width = 130
                grid.Columns.Item(6).Width = 80
                grid.Columns.Item(7).Width = 40
            End If

            page.Controls.Add(grid)
            Me.tabControlSheets.TabPages.Add(page)
            ' The indexer assigns rather than adds, so a repeated sheet name replaces the earlier
            ' entry while both tabs remain.
            Me.Griglie.Item(sheet.Name) = grid

            ' The first loaded sheet becomes the active grid, matching the first tab.
            If first Then
                Me.IdGriglia = sheet.Name
                first = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the whole workbook from Griglie and overwrites FileAtleti. An empty dictionary
    ''' returns before writing, which is what keeps the file unchanged after a failed load.
    ''' </summary>
    Private Sub Save()

        If Me.Griglie.Count <= 0 Then
            Return
        End If

        Try
            Dim book As New ExcelLibrary.SpreadSheet.Workbook

            For Each Id As String In Me.Griglie.Keys
                Dim grid As SourceGrid.Grid = Me.Griglie.Item(Id)
                If grid Is Nothing Then
                    Continue For
                End If
                ' The output row goes up once per grid row, so sheet row n always equals grid row
                ' n, header included, and the loader reads it back as the header.
                Dim colRow As Integer = 0
                Dim sheet As New ExcelLibrary.SpreadSheet.Worksheet(Id)
                For rowGrid As Integer = 0 To grid.RowsCount - 1
                    Dim vuoto As Boolean = False
                    For colGrid As Integer = 0 To grid.ColumnsCount - 1
                        ' Missing cells and null values are written as empty strings, so every row
                        ' covers every grid column.
                        If grid(rowGrid, colGrid) Is Nothing OrElse grid(rowGrid, colGrid).Value Is Nothing Then
                            sheet.Cells(colRow, colGrid) = New ExcelLibrary.SpreadSheet.Cell("")
                        ElseIf grid(rowGrid, colGrid).Value.GetType Is GetType(Date) Then
                            sheet.Cells(colRow, colGrid) = New ExcelLibrary.SpreadSheet.Cell(grid(rowGrid, colGrid).Value, _
                            "DD\/MM\/YYYY")
                        Else
                            sheet.Cells(colRow, colGrid) = New ExcelLibrary.SpreadSheet.Cell(grid(rowGrid, colGrid).Value)
                        End If
                    Next
                    colRow += 1
                Next
                book.Worksheets.Add(sheet)
            Next

            ' A filler sheet named "Empty" gets 201 blank cells (i = 0 to 200) in column 0 and
            ' goes after the real lists. The loader skips it by name.
            Dim empty As New ExcelLibrary.SpreadSheet.Worksheet("Empty")

            For i As Integer = 0 To 200
                empty.Cells(i, 0) = New ExcelLibrary.SpreadSheet.Cell("")
            Next

            book.Worksheets.Add(empty)

            book.Save(Elenchi.Instance.FileAtleti)

        Catch ex As Exception
            ' The error is shown and not rethrown, so FormClosing still goes on to reload the
            ' athletes.
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore salvataggio atleti."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub


#Region " Grid Editors "
    ''' <summary>
    ''' Key of the active grid in Griglie. It is set by LoadExcelSheets, AggiungiLista and tab
    ''' selection. The default resolves to a grid only if a sheet named "ITA" is loaded.
    ''' </summary>
    Private IdGriglia As String = "ITA"

    ''' <summary>
    ''' Keys are sheet names, which are also tab texts. Save writes one sheet per entry, and
    ''' cmdEliminaLista removes entries.
    ''' </summary>
    Private ReadOnly Griglie As New System.Collections.Generic.Dictionary(Of String, SourceGrid.Grid)


    ''' <summary>
    ''' Appends one row with default values: empty text, today's date, 0 in columns 4 and 5, "ITA"
    ''' and "-".
    ''' </summary>
    Private Sub CmdAggiungi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAggiungi.Click
        If Me.Griglia Is Nothing Then
            Return
        End If

        ' RowsCount before the insert is the index of the new last row. With a header and three
        ' rows it is 4.
        Dim index As Integer = Me.Griglia.RowsCount

        Me.Griglia.Rows.Insert(index)

        Me.Griglia(index, 0) = New SourceGrid.Cells.Cell("", GetType(String))
        Me.Griglia(index, 1) = New SourceGrid.Cells.Cell("", GetType(String))
        Me.Griglia(index, 2) = New SourceGrid.Cells.Cell("", GetType(String))

        Me.Griglia(index, 3) = New SourceGrid.Cells.Cell(Date.Today, Me.DateEditor)
        Me.Griglia(index, 4) = New SourceGrid.Cells.Cell(0, GetType(Integer))
        Me.Griglia(index, 5) = New SourceGrid.Cells.Cell(0, Me.SocEditor)

        Me.Griglia(index, 6) = New SourceGrid.Cells.Cell("ITA", Me.NazEditor)
        Me.Griglia(index, 7) = New SourceGrid.Cells.Cell("-", GetType(String))

        Me.Griglia.Selection.FocusRow(index)
    End Sub

    Private Sub cmdCancellaTutto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancellaTutto.Click
        If Me.Griglia Is Nothing Then Exit Sub
        ' Row 0 is the header, so a grid holding only the header has nothing to clear and the
        ' question is not asked.
        If Me.Griglia.RowsCount <= 1 Then
            Exit Sub
        End If
        If MsgBox(LM.T("Cancellare tutto?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Obterex") = MsgBoxResult.Yes Then
            ' Keeps row 0. With 5 rows, RemoveRange(1, 4) removes rows 1 to 4.
            Me.Griglia.Rows.RemoveRange(1, Me.Griglia.RowsCount - 1)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub CmdElimina_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdElimina.Click
        If Me.Griglia Is Nothing Then
            Return
        End If

        ' RowInfo objects are collected first, and each removal reads row.Index at that moment.
        ' Removing a row shifts the ones below it, so removing by the original indexes would hit
        ' the wrong rows.
        Dim indexList As Integer() = Me.Griglia.Selection.GetSelectionRegion.GetRowsIndex
        Dim rowsArray As SourceGrid.RowInfo() = New SourceGrid.RowInfo(indexList.Length - 1) {}
        For i As Integer = 0 To rowsArray.Length - 1
            rowsArray(i) = Me.Griglia.Rows(indexList(i))
        Next

        For Each row As SourceGrid.RowInfo In rowsArray
            Me.Griglia.Rows.Remove(row.Index)
        Next

    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        ' Closing raises FormClosing, which saves all lists.
        Me.Close()
    End Sub

    Private Sub CmdImportaExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImportaExcel.Click

        ' The button stays disabled while the dialog and import run, so the import cannot be
        ' started twice.
        CmdImportaExcel.Enabled = False

        Dim openFile As New OpenFileDialog
        openFile.Filter = LM.T("File Excel (*.xls)|*.xls")
        openFile.ShowReadOnly = False
        If openFile.ShowDialog = DialogResult.OK Then
            Try
                ImportaExcel(openFile.FileName)
            Catch ex As Exception
                MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco atleti."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            End Try
            ' The cursor is reset here because ImportaExcel sets the wait cursor and can exit by
            ' exception.
            Cursor.Current = Cursors.Default
        End If

        CmdImportaExcel.Enabled = True

    End Sub

    ''' <summary>
    ''' Reads the first sheet of the chosen file into the active grid. Inizio is the grid row where
    ''' sheet row 0 lands: 1 (just under the header) when the user clears the list, or the current
    ''' RowsCount when appending.
    ''' </summary>
    Private Sub ImportaExcel(ByVal file As String)

        If Me.Griglia Is Nothing Then Exit Sub
        Dim Inizio As Integer
        Dim res As MsgBoxResult = MsgBox(LM.T("Cancellare l'elenco degli atleti già inseriti?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Importa Elenco Excel")
        If res = MsgBoxResult.Yes Then
            Inizio = 1
        Else
            Inizio = Me.Griglia.RowsCount
        End If

        Cursor.Current = Cursors.WaitCursor

        ' The document is opened before the Try, and the Finally closes it on every exit,
        ' including the early Exit Sub when the stream, book or sheets are missing.
        Dim doc As ExcelLibrary.CompoundDocumentFormat.CompoundDocument = ExcelLibrary.CompoundDocumentFormat.CompoundDocument.Open(file)
        Try

        Dim bytes As Byte() = doc.GetStreamData("Workbook")
        If bytes Is Nothing Then
            Exit Sub
        End If

        If Me.Griglia Is Nothing Then Exit Sub

        Dim book As ExcelLibrary.SpreadSheet.Workbook = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(New System.IO.MemoryStream(bytes))

        If book Is Nothing Then
            Exit Sub
        End If

        If Not book.Worksheets.Count > 0 Then
            Exit Sub
        End If

        Dim sheet As ExcelLibrary.SpreadSheet.Worksheet = book.Worksheets(0)

        ' The grid is resized to hold the shifted rows in eight columns. For example, appending to
        ' a 6-row grid a sheet whose last row index is 9 gives Inizio 6 and 16 rows, and sheet
        ' rows 0 to 9 fill grid rows 6 to 15.
        Me.Griglia.Redim(sheet.Cells.LastRowIndex + Inizio + 1, 8)

        For Each pair As QiHe.CodeLib.Pair(Of QiHe.CodeLib.Pair(Of Integer, Integer), ExcelLibrary.SpreadSheet.Cell) In sheet.Cells

            ' Uses the same column-to-editor mapping as LoadExcelSheets, with every row shifted by
            ' Inizio.
            Select Case pair.Left.Right
                Case 0, 1, 2, 4, 7
                    Me.Griglia.Item(pair.Left.Left + Inizio, pair.Left.Right) = New SourceGrid.Cells.Cell(pair.Right.Value, pair.Right.Value.GetType)
                Case 3
                    'data
                    Me.Griglia(pair.Left.Left + Inizio, pair.Left.Right) = New SourceGrid.Cells.Cell(pair.Right.DateTimeValue, Me.DateEditor)
                Case 5
                    'soc
                    Me.Griglia(pair.Left.Left + Inizio, pair.Left.Right) = New SourceGrid.Cells.Cell(pair.Right.Value, Me.SocEditor)
                Case 6
                    'naz
                    Me.Griglia(pair.Left.Left + Inizio, pair.Left.Right) = New SourceGrid.Cells.Cell(pair.Right.Value, Me.NazEditor)
            End Select

        Next

        Finally
        doc.Close()

        doc = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Appends every row of the Tessere table from the chosen database file, opened through OleDb
    ''' with the file name put into STRINGA_CONNESSIONE.
    ''' </summary>
    Private Sub CmdImportaOrigare_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImportaOrigare.Click
        CmdImportaOrigare.Enabled = False

        Dim openFile As New OpenFileDialog
        openFile.Filter = LM.T("Data Base (*.mdb)|*.mdb")
        openFile.ShowReadOnly = False
        If Not openFile.ShowDialog = DialogResult.OK Then
            CmdImportaOrigare.Enabled = True
            Exit Sub
        End If

        If Me.Griglia Is Nothing Then
            CmdImportaOrigare.Enabled = True
            Exit Sub
        End If

        Dim res As MsgBoxResult = MsgBox(LM.T("Cancellare l'elenco degli atleti già inseriti?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Importa Elenco Excel")
        If res = MsgBoxResult.Yes Then
            ' Answering Yes shrinks the grid to the header row, so the imported rows follow it
            ' directly.
            Me.Griglia.Redim(1, Me.Griglia.ColumnsCount)
        End If

        If Me.Griglia Is Nothing Then Exit Sub

        Cursor.Current = Cursors.WaitCursor

        ' From here on, any runtime error jumps to err_. That handler closes whichever of the
        ' reader and connection exist, shows the error, resets the cursor and enables the button
        ' again.
        On Error GoTo err_

        Dim cnstr As String = String.Format(ImportOrigare.Instance.STRINGA_CONNESSIONE, openFile.FileName)
        Dim cn As New OleDb.OleDbConnection(cnstr)
        cn.Open()
        Dim sql As String = "select * from Tessere"
        Dim dbcommand As New OleDb.OleDbCommand(sql, cn)
        Dim dbreader As OleDb.OleDbDataReader

        dbreader = dbcommand.ExecuteReader

        Do While dbreader.Read()

            Dim index As Integer = Me.Griglia.RowsCount

            Me.Griglia.Rows.Insert(index)

            Me.Griglia(index, 0) = New SourceGrid.Cells.Cell(dbreader.Item("CODNEW").ToString, GetType(String))

            Dim s As String = dbreader.Item("Nome").ToString
            Dim Cogn As String = ""
            Dim Nom As String = ""

            ' The database keeps the full name in one Nome field. SeparaNome returns surname and
            ' given name through its ByRef arguments.
            Engine.Utils.Instance.SeparaNome(s, Cogn, Nom)

            Me.Griglia(index, 1) = New SourceGrid.Cells.Cell(Cogn, GetType(String))
            Me.Griglia(index, 2) = New SourceGrid.Cells.Cell(Nom, GetType(String))

            ' Each nullable field has a default: the current date, 0 for columns 4 and 5, and
            ' "ITA" for nationality. The note is always empty.
            If dbreader.Item("DATANAS").GetType Is GetType(System.DBNull) Then
                Me.Griglia(index, 3) = New SourceGrid.Cells.Cell(Date.Now, Me.DateEditor)
            Else
                Me.Griglia(index, 3) = New SourceGrid.Cells.Cell(dbreader.Item("DATANAS"), Me.DateEditor)
            End If

            If dbreader.Item("PUNTI3").GetType Is GetType(System.DBNull) Then
                Me.Griglia(index, 4) = New SourceGrid.Cells.Cell(0, GetType(Integer))
            Else
                Me.Griglia(index, 4) = New SourceGrid.Cells.Cell(dbreader.Item("PUNTI3"), GetType(Integer))
            End If

            If dbreader.Item("Societ").GetType Is GetType(System.DBNull) Then
                Me.Griglia(index, 5) = New SourceGrid.Cells.Cell(0, Me.SocEditor)
            Else
                Me.Griglia(index, 5) = New SourceGrid.Cells.Cell(dbreader.Item("Societ"), Me.SocEditor)
            End If

            If dbreader.Item("NAZIONALIT").GetType Is GetType(System.DBNull) Then
                Me.Griglia(index, 6) = New SourceGrid.Cells.Cell("ITA", Me.NazEditor)
            Else
                Me.Griglia(index, 6) = New SourceGrid.Cells.Cell(dbreader.Item("NAZIONALIT"), Me.NazEditor)
            End If

            Me.Griglia(index, 7) = New SourceGrid.Cells.Cell("", GetType(String))

        Loop

        ' On the success path only the connection is closed before the button is enabled again.
        cn.Close()

        CmdImportaOrigare.Enabled = True

        Cursor.Current = Cursors.Default

        Exit Sub
err_:
        If dbreader IsNot Nothing Then dbreader.Close()
        If cn IsNot Nothing Then cn.Close()
        MsgBox(LM.T("Errore importazione elenco atleti."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 30))
        Cursor.Current = Cursors.Default
        CmdImportaOrigare.Enabled = True

    End Sub


    ''' <summary>
    ''' Translates the form and loads the file before use. The download button follows a flag in
    ''' Module1.
    ''' </summary>
    Private Sub FrmElencoAtleti_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        Me.Open()
        Me.cmdInternet.Enabled = Module1.blnUseSportIdent
    End Sub

    ''' <summary>
    ''' Runs on every close, including the failed-load path in Open. DoEvents lets the wait form
    ''' paint before Save. CaricaAtleti reloads the saved file so the rest of the program sees the
    ''' edits.
    ''' </summary>
    Private Sub FrmElencoAtleti_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        FrmWait.Show()
        Application.DoEvents()
        Me.Save()
        Try
            Elenchi.Instance.CaricaAtleti()
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Si verificato un errore inaspettato."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
        frmMain.Instance.ResetWaitForm()
    End Sub

#End Region

    Private Sub cmdInternet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInternet.Click
        Me.ImportaInternet()
    End Sub

    ''' <summary>
    ''' Asks before downloading (Cancel aborts) and stores the answer in CancellaDati. The download
    ''' is asynchronous, and the completion handler reads the answer later.
    ''' </summary>
    Private Sub ImportaInternet()

        Select Case MsgBox(LM.T("Cancellare l'elenco degli atleti già inseriti?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, "Importa Elenco da Internet")
            Case MsgBoxResult.Yes
                Me.CancellaDati = True
            Case MsgBoxResult.No
                Me.CancellaDati = False
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select

        FrmWait.Show()
        Application.DoEvents()

        Dim wc As New System.Net.WebClient
        TempFile = System.IO.Path.GetTempFileName
        ' The handler is attached before the download starts so the completion cannot be missed.
        ' The wait form shown above is hidden by that handler.
        AddHandler wc.DownloadFileCompleted, AddressOf Me.XmlDownloadFileCompletedFISO
        Dim url As String = "https://www.fiso.it/script/esportazioni/getCompetitorList/"

        wc.DownloadFileAsync(New Uri(url), TempFile)

    End Sub

    ''' <summary>
    ''' Carries the clear-or-append answer from ImportaInternet to the completion handler.
    ''' </summary>
    Private CancellaDati As Boolean = False

    ''' <summary>
    ''' Path of the downloaded file. It is deleted by the completion handler on error or by
    ''' LoadFileIOF after import.
    ''' </summary>
    Private TempFile As String = ""

    ''' <summary>
    ''' On a download error, hides the wait form, reports the error and tries to delete the temp
    ''' file, ignoring delete failures. Otherwise it imports the file with the extension type that
    ''' GetNote recognises.
    ''' </summary>
    Private Sub XmlDownloadFileCompletedFISO(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)
        If (e.Error IsNot Nothing) Then
            frmMain.Instance.ResetWaitForm()
            MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                IO.File.Delete(TempFile)
            Catch ex As Exception

            End Try
            Exit Sub
        End If

        Try
            Me.LoadFileIOF(TempFile, Me.CancellaDati, IofExtension.FISO)
            frmMain.Instance.ResetWaitForm()
        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco atleti."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Expects text beginning yyyy-MM-dd: year from characters 0 to 3, month from 5 to 6, day from
    ''' 8 to 9. "1990-04-12" gives 12 April 1990. Short text, non-digits or an invalid date return
    ''' the current time.
    ''' </summary>
    Private Function ParseDate(ByVal node As System.Xml.XmlNode) As System.DateTime
        Dim dt As String = node.InnerText
        Try
            Return New System.DateTime(CInt(dt.Substring(0, 4)), CInt(dt.Substring(5, 2)), CInt(dt.Substring(8, 2)))
        Catch ex As Exception
            Return System.DateTime.Now
        End Try
    End Function

    ''' <summary>
    ''' Parses the whole file before touching the grid, so a parse failure leaves the list
    ''' unchanged. When cancella is true, the grid then shrinks to its header, and each competitor
    ''' is appended as one row.
    ''' </summary>
    Private Sub LoadFileIOF(ByVal file As String, ByVal cancella As Boolean, ByVal type As Impex.IofExtension)
        If Me.Griglia Is Nothing Then
            Exit Sub
        End If

        Dim at As List(Of Impex.IofCompetitor)
        Try
            at = Impex.ImportIof30.Instance.ImportCompetitorList(file, type)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco atleti."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Exit Sub
        End Try

        If cancella Then
            Me.Griglia.Redim(1, Me.Griglia.ColumnsCount)
        End If

        Dim i As Integer = 0

        For Each a As Impex.IofCompetitor In at
            Dim index As Integer = Me.Griglia.RowsCount

            Me.Griglia.Rows.Insert(index)

            Me.Griglia(index, 0) = New SourceGrid.Cells.Cell(a.Id, GetType(String))

            Me.Griglia(index, 1) = New SourceGrid.Cells.Cell(a.Family, GetType(String))
            Me.Griglia(index, 2) = New SourceGrid.Cells.Cell(a.Given, GetType(String))

            Me.Griglia(index, 3) = New SourceGrid.Cells.Cell(a.Date, Me.DateEditor)
            ' Column 4 holds the card number read from the competitor's control cards.
            Me.Griglia(index, 4) = New SourceGrid.Cells.Cell(a.GetControlCardId(Impex.IofControlCard.Sportident), GetType(Integer))

            ' The organisation id is converted to an integer, with 0 passed as the fallback value,
            ' to suit the society editor.
            Dim id As Integer = Evnovo.Utils.Instance.ConvertTo(a.Organisation.Id, 0)
            Me.Griglia(index, 5) = New SourceGrid.Cells.Cell(id, Me.SocEditor)

            Me.Griglia(index, 6) = New SourceGrid.Cells.Cell(a.Nationality, Me.NazEditor)
            Me.Griglia(index, 7) = New SourceGrid.Cells.Cell(GetNote(a, type), GetType(String))

            i += 1
            ' Yields to the UI every 100 competitors, after the 100th, 200th and so on, to keep
            ' long imports responsive.
            If i Mod 100 = 0 Then
                Application.DoEvents()
            End If
        Next

        Try
            ' Deletes the downloaded temp file, ignoring failures.
            IO.File.Delete(TempFile)
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Returns "sex;tag" only for the download's extension type. The tag is "AGO" when the
    ''' competitor has an "AGO" class, otherwise "NOAGO" when it has that class, otherwise empty.
    ''' "AGO" is checked last, so it wins: sex "M" with both classes gives "M;AGO", and with neither
    ''' gives "M;".
    ''' </summary>
    Private Function GetNote(ByVal at As Impex.IofCompetitor, ByVal type As Impex.IofExtension) As String
        If Not type = IofExtension.FISO Then
            Return ""
        End If
        Dim sesso As String = ""
        Dim clas As String = at.GetClass("NOAGO")
        If Not String.IsNullOrEmpty(clas) Then
            sesso = "NOAGO"
        End If
        clas = at.GetClass("AGO")
        If Not String.IsNullOrEmpty(clas) Then
            sesso = "AGO"
        End If

        Return String.Format("{0};{1}", at.Sex, sesso)
    End Function

    ''' <summary>
    ''' Imports a local competitor list file with the Standard extension type, so its notes stay
    ''' empty. The button is enabled again on every path.
    ''' </summary>
    Private Sub cmdImportaIOF30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportaIOF30.Click
        cmdImportaIOF30.Enabled = False

        Dim openFile As New OpenFileDialog
        openFile.Filter = LM.T("File CompetitorList IOF 3.0 (*.xml)|*.xml")
        openFile.ShowReadOnly = False
        If Not openFile.ShowDialog = DialogResult.OK Then
            cmdImportaIOF30.Enabled = True
            Exit Sub
        End If

        Dim cancella As Boolean = False

        Dim res As MsgBoxResult = MsgBox(LM.T("Cancellare l'elenco degli atleti già inseriti?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Importa Elenco Excel")
        If res = MsgBoxResult.Yes Then
            cancella = True
        End If

        If Me.Griglia Is Nothing Then
            cmdImportaIOF30.Enabled = True
            Exit Sub
        End If

        Me.LoadFileIOF(openFile.FileName, cancella, Impex.IofExtension.Standard)

        cmdImportaIOF30.Enabled = True


    End Sub

    ''' <summary>
    ''' FrmSelNazione returns Nothing when no country was chosen. A code already used as a key in
    ''' Griglie is refused, because keys must stay unique for Save and tab switching.
    ''' </summary>
    Private Sub cmdAggiungiLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAggiungiLista.Click
        Dim form As New FrmSelNazione
        form.ShowDialog()
        If form.Nazione Is Nothing Then
            Return
        End If
        For Each Id As String In Me.Griglie.Keys
            If Id = form.Nazione.Codice Then
                MessageBox.Show(LM.T("Codice nazione già usato."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next
        Me.AggiungiLista(form.Nazione.Codice)
    End Sub

    ''' <summary>
    ''' Creates a header-only grid with the same eight columns and widths as loaded sheets, then
    ''' makes it the active list under the given name.
    ''' </summary>
    Private Sub AggiungiLista(ByVal nome As String)
        Dim page As New TabPage(nome)
        Dim grid As New SourceGrid.Grid
        grid.Dock = DockStyle.Fill
        grid.Redim(1, 8)
        grid.FixedRows = 1

        grid(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Tessera"))
        grid(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Cognome"))
        grid(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Nome"))
        grid(0, 3) = New SourceGrid.Cells.ColumnHeader(LM.T("Data Nascita"))
        grid(0, 4) = New SourceGrid.Cells.ColumnHeader(LM.T("CalleRo"))
        grid(0, 5) = New SourceGrid.Cells.ColumnHeader(LM.T("Codice Società"))
        grid(0, 6) = New SourceGrid.Cells.ColumnHeader(LM.T("Nazionalità"))
        grid(0, 7) = New SourceGrid.Cells.ColumnHeader(LM.T("Note"))


        If grid.ColumnsCount >= 8 Then
            grid.Columns.Item(0).Width = 50
            grid.Columns.Item(1).Width = 80
            grid.Columns.Item(2).Width = 70
            grid.Columns.Item(3).Width = 90
            grid.Columns.Item(4).Width = 50
            grid.Columns.Item(5).Width = 130
            grid.Columns.Item(6).Width = 80
            grid.Columns.Item(7).Width = 40
        End If

        page.Controls.Add(grid)
        Me.tabControlSheets.TabPages.Add(page)
        Me.tabControlSheets.SelectedTab = page
        ' Setting IdGriglia directly makes Griglia resolve to the new grid right away.
        Me.IdGriglia = nome
        Me.Griglie.Item(nome) = grid

    End Sub

    Private Sub cmdEliminaLista_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEliminaLista.Click
        ' At least one list must remain.
        If Me.tabControlSheets.TabPages.Count <= 1 Then
            MessageBox.Show(LM.T("Impossibile eliminare, almeno un elenco deve essere presente."), LM.T("Elimina"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim res As DialogResult = MessageBox.Show(LM.T("Eliminare elenco '{0}'?", Me.tabControlSheets.SelectedTab.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If Not res = DialogResult.Yes Then
            Return
        End If
        ' The tab text is the dictionary key. Once removed, the list is left out of the file at
        ' the next Save.
        If Me.Griglie.ContainsKey(Me.tabControlSheets.SelectedTab.Text) Then
            Me.Griglie.Remove(Me.tabControlSheets.SelectedTab.Text)
        End If
        Me.tabControlSheets.TabPages.Remove(Me.tabControlSheets.SelectedTab)
    End Sub

    Private Sub tabControlSheets_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControlSheets.SelectedIndexChanged
        Dim page As TabPage = Me.tabControlSheets.SelectedTab
        If page Is Nothing Then
            Return
        End If
        ' Tab text equals the Griglie key, so changing tabs switches the target of every command
        ' and import.
        Me.IdGriglia = page.Text
    End Sub

    ''' <summary>
    ''' The editors are created once and shared by every grid. The society list is built for "ITA".
    ''' </summary>
    Private SocEditor As SourceGrid.Cells.Editors.ComboBox = GridEditors.Instance.CreaEditorSocieta("ITA")

    Private NazEditor As SourceGrid.Cells.Editors.ComboBox = GridEditors.Instance.CreaEditorNazioni

    Private DateEditor As New SourceGrid.Cells.Editors.DateTimePicker

    ''' <summary>
    ''' Returns Nothing when IdGriglia is not a key, and every command checks for this and does
    ''' nothing.
    ''' </summary>
    Private ReadOnly Property Griglia() As SourceGrid.Grid
        Get
            If Me.Griglie.ContainsKey(Me.IdGriglia) Then
                Return Me.Griglie.Item(Me.IdGriglia)
            Else
                Return Nothing
            End If
        End Get
    End Property


    Private Sub FrmElencoAtleti_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' The help button and F1 open the same help topic.
        Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1044")
    End Sub

    Private Sub FrmElencoAtleti_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1044")
    End Sub


End Class
