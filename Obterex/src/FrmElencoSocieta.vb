' Edits lists of organisations, each holding a code and a name. Every list lives in its own Grid
' on its own tab page and is stored as one worksheet of a single Excel workbook file. On load,
' Open reads every sheet into a Grid kept in Griglie under the sheet name. The Griglia property
' returns the grid that IdGriglia names, and tab changes keep IdGriglia in step. Buttons edit or
' check the current grid, or fill it from an Access database, an Excel file, an IOF 3.0 XML file
' or a download. On closing, Save writes every grid back to the same file and the shared list is
' reloaded from it.
Imports System.IO
Imports ExcelLibrary.CompoundDocumentFormat
Imports ExcelLibrary.BinaryFileFormat
Imports System.Data.OleDb
Imports SourceGrid
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Editors
Imports Evnovo.Nations
Imports Evnovo.Windows
Imports System.Xml
Imports System.Net
Imports Obterex.Engine.Managers

''' <summary>
''' The Griglie dictionary and IdGriglia are the only link between the visible tab pages and the
''' grid data that the handlers edit.
''' </summary>
Friend Class FrmElencoSocieta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' LoadViews creates this view without changing any colour, so assigning it restores a cell's
    ''' default look after a duplicate check.
    ''' </summary>
    Public ViewBianco As SourceGrid.Cells.Views.Cell
    Public SelView As New SourceGrid.Cells.Views.Cell

    ''' <summary>
    ''' OLE-encoded colour value, turned into a Color with ColorTranslator.FromOle in LoadViews.
    ''' </summary>
    Const COLORE_ARANCIO As Integer = 8438015
    Const COLORE_ROSSO As Integer = 8421631

    ''' <summary>
    ''' Key of the current grid in Griglie. It starts as "ITA", is replaced by the first loaded
    ''' sheet's name in LoadExcelSheets, and is then kept equal to the selected tab's text.
    ''' </summary>
    Private IdGriglia As String = "ITA"
    ''' <summary>
    ''' Grids keyed by list name, which is also the tab page text and the worksheet name that Save
    ''' writes. Save writes one worksheet per entry.
    ''' </summary>
    Private Griglie As New Dictionary(Of String, Grid)

    ''' <summary>
    ''' Ritorna la griglia corrente.
    ''' </summary>
    Public ReadOnly Property Griglia() As Grid
        Get
            ' Returns Nothing when no list is loaded or the key was removed, so every handler
            ' checks for Nothing before touching the grid.
            If Griglie.ContainsKey(IdGriglia) Then
                Return Griglie(IdGriglia)
            Else
                Return Nothing
            End If
        End Get
    End Property
    Private NazEditor As SourceGrid.Cells.Editors.ComboBox = GridEditors.Instance.CreaEditorNazioni
    Private DateEditor As New SourceGrid.Cells.Editors.DateTimePicker
    ''' <summary>
    ''' Loads the workbook named by Elenchi.Instance.FileSocieta. On any failure it shows the
    ''' message and closes the form, which runs FormClosing and so Save. Griglie is still empty at
    ''' that point, so Save returns at once and the file on disk is left unchanged.
    ''' </summary>
    Private Sub Open()
        Try
            Dim doc As CompoundDocument = CompoundDocument.Open(Elenchi.Instance.FileSocieta)
            Try
                LoadExcelSheets(doc)
            Finally
                ' Closing in Finally releases the compound document even when decoding throws,
                ' before the outer Catch closes the form.
                doc.Close()
            End Try
            doc = Nothing
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Me.Close()
        End Try
    End Sub
    Private Sub LoadExcelSheets(ByVal doc As CompoundDocument)
        ' The binary workbook is read from the "Workbook" stream of the compound file. When that
        ' stream is absent, no tab or grid is created.
        Dim data As Byte() = doc.GetStreamData("Workbook")
        If data Is Nothing Then Return
        Dim book As ExcelLibrary.SpreadSheet.Workbook = WorkbookDecoder.Decode(New MemoryStream(data))

        ' Only the tab pages are cleared here; Griglie keeps any entries it already has.
        tabControlSheets.TabPages.Clear()
        Dim first As Boolean = True
        For Each sheet As ExcelLibrary.SpreadSheet.Worksheet In book.Worksheets
            ' Skips the padding sheet that Save appends under this name, so it never appears as a
            ' list.
            If sheet.Name = "Empty" Then Continue For

            ' Create the grid anyway.
            Dim page As New TabPage(sheet.Name)
            Dim gr As New Grid()
            gr.Dock = DockStyle.Fill
            ' LastRowIndex and LastColIndex are zero-based, hence the +1. For example, data in
            ' rows 0 to 25 and columns 0 to 1 gives a grid of 26 rows by 2 columns.
            gr.Redim(sheet.Cells.LastRowIndex + 1, sheet.Cells.LastColIndex + 1)
            ' Row 0 is the header row and stays fixed when scrolling; every row loop in this form
            ' starts at 1 to skip it.
            gr.FixedRows = 1

            ' Each pair carries the (row, column) position in Left and the cell in Right.
            ' Positions missing from the sheet stay Nothing in the grid.
            For Each pair As QiHe.CodeLib.Pair(Of QiHe.CodeLib.Pair(Of Integer, Integer), ExcelLibrary.SpreadSheet.Cell) In sheet.Cells
                ' Cells in sheet row 0 become column headers. All other rows become editable cells
                ' typed after their stored value's runtime type.
                If pair.Left.Left = 0 Then
                    'CMQ NelleColonne
                    gr(pair.Left.Left, pair.Left.Right) = New ColumnHeader(pair.Right.Value)
                Else
                    gr(pair.Left.Left, pair.Left.Right) = New Cell(pair.Right.Value, pair.Right.Value.GetType())
                End If
            Next

            ' Widths are set only when a second column exists, so Columns(1) is never indexed on a
            ' one-column sheet.
            If gr.ColumnsCount >= 2 Then
                gr.Columns(0).Width = 60
                gr.Columns(1).Width = 200
            End If

            page.Controls.Add(gr)
            tabControlSheets.TabPages.Add(page)

            ' Assigning by key replaces any grid already stored under the same sheet name.
            Griglie(sheet.Name) = gr

            ' The first sheet kept becomes the current grid, matching the first tab page added, so
            ' Griglia is not Nothing once loading ends.
            If first Then
                IdGriglia = sheet.Name
                first = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Scans PDF.NazioniISO for a nation whose IsoA3 or IOC code equals code and returns its flag.
    ''' It returns Nothing when no nation matches or when loading the flag throws.
    ''' </summary>
    Private Function GetImmagineNazione(ByVal code As String) As System.Drawing.Image
        For Each pa As DatiNazione In PDF.NazioniISO
            If pa.IsoA3 = code Or pa.IOC = code Then
                Try
                    Return DatiNazione.GetBandieraNazione(pa)
                Catch
                    Return Nothing
                End Try
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Builds a new workbook from all grids and overwrites FileSocieta, so sheets for removed lists
    ''' disappear from the file.
    ''' </summary>
    Private Sub Save()
        If Griglie.Count <= 0 Then Exit Sub

        Dim book As New ExcelLibrary.SpreadSheet.Workbook()
        For Each foglio As String In Griglie.Keys
            Dim gr As Grid = Griglie(foglio)
            If gr Is Nothing Then Continue For

            ' counter numbers only the rows actually written, so skipped grid rows leave no gaps
            ' in the sheet.
            Dim counter As Integer = 0
            Dim sheet As New ExcelLibrary.SpreadSheet.Worksheet(foglio)
            For i As Integer = 0 To gr.RowsCount - 1
                ' A row is written only when every column holds a cell with a non-Nothing value;
                ' one missing cell drops the whole row.
                Dim esce As Boolean = False
                For j As Integer = 0 To gr.ColumnsCount - 1
                    If gr.Item(i, j) Is Nothing OrElse gr.Item(i, j).Value Is Nothing Then esce = True
                Next

                If esce Then Continue For

                For j As Integer = 0 To gr.ColumnsCount - 1
                    ' The header row is written too, as values in sheet row 0, so LoadExcelSheets
                    ' turns it back into column headers.
                    sheet.Cells(counter, j) = New ExcelLibrary.SpreadSheet.Cell(gr.Item(i, j).Value)
                Next

                counter += 1
            Next
            book.Worksheets.Add(sheet)
        Next

        ' Add the empty sheet.
        Dim s As New ExcelLibrary.SpreadSheet.Worksheet("Empty")
        For i As Integer = 0 To 200
            s.Cells(i, 0) = New ExcelLibrary.SpreadSheet.Cell("")
        Next
        book.Worksheets.Add(s)

        book.Save(Elenchi.Instance.FileSocieta)
    End Sub

    ''' <summary>
    ''' Appends a row with a default code of 1000 and an empty name, then moves focus to it so the
    ''' user can edit it straight away.
    ''' </summary>
    Private Sub CmdAggiungi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAggiungi.Click
        If Griglia Is Nothing Then Exit Sub

        ' RowsCount is the index just past the last row, so inserting there appends at the end.
        Dim LastIndex As Integer = Griglia.RowsCount
        Griglia.Rows.Insert(LastIndex)

        Griglia(LastIndex, 0) = New Cell(1000, GetType(Integer))
        Griglia(LastIndex, 1) = New Cell("", GetType(String))

        Griglia.Selection.FocusRow(LastIndex)
    End Sub
    ''' <summary>
    ''' Marks duplicate codes in column 0 by comparing each data row with every other data row. For
    ''' example, codes 10, 20, 10 in rows 1 to 3 turn rows 1 and 3 orange and leave row 2 white.
    ''' </summary>
    Private Sub cmdControllo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdControllo.Click
        If Griglia Is Nothing Then Exit Sub

        ' The button stays disabled while the check runs, so it cannot be started again until the
        ' loop ends.
        cmdControllo.Enabled = False

        Dim i, j As Short
        Dim Apri As Boolean
        Dim valore As Integer

        Barra.Value = 0
        Barra.Maximum = Griglia.RowsCount
        Barra.Visible = True

        For i = 1 To Griglia.RowsCount - 1
            ' CInt converts the cell value, so numeric strings from the XML imports are compared
            ' as numbers with the other rows.
            valore = CInt(Griglia(i, 0).Value) 'Recupero il valore della cella da verificare (colonna 0)

            Apri = False 'Se dopo aver fatto il controllo su tutte le righe 'apri' è vero allora è un valore duplicato 
            For j = 1 To Griglia.RowsCount - 1
                'Se il Codice della cella da confrontare è UGUALE al codice insierito E le righe sono diverse		
                If valore = Griglia(j, 0).Value Then
                    ' The i = j case is the row matching itself and does not count as a duplicate.
                    If i <> j Then
                        Apri = True 'Se il codice della società che stò confrontando è presente allora il codice è duplicato
                        Exit For
                    End If
                End If
            Next

            Barra.Value = i

            If Apri Then
                Griglia(i, 0).View = ViewArancio ' Se "apri" è TRUE allora l'elemento è duplicato
            Else
                Griglia(i, 0).View = ViewBianco
            End If

        Next

        Barra.Visible = False
        cmdControllo.Enabled = True
        ' The repaint makes the newly assigned views visible.
        If Not Griglia Is Nothing Then Griglia.Refresh()
    End Sub
    ''' <summary>
    ''' Deletes every selected row. RowInfo objects are taken before any removal because each
    ''' removal shifts the later rows up. Reading info.Index at removal time gives the row's current
    ''' position after the earlier removals.
    ''' </summary>
    Private Sub CmdElimina_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdElimina.Click
        If Griglia Is Nothing Then Exit Sub

        Dim rows As Integer() = Griglia.Selection.GetSelectionRegion.GetRowsIndex()
        Dim rowInfoArray As RowInfo() = New RowInfo(rows.Length - 1) {}
        For r As Integer = 0 To rowInfoArray.Length - 1
            rowInfoArray(r) = Griglia.Rows(rows(r))
        Next

        For Each info As RowInfo In rowInfoArray
            Griglia.Rows.Remove(info.Index)
        Next
    End Sub
    ''' <summary>
    ''' Removes every row from 1 onward after the user confirms, keeping the header; with only the
    ''' header present there is nothing to do.
    ''' </summary>
    Private Sub cmdEliminaTutto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEliminaTutto.Click
        If Griglia Is Nothing Then Exit Sub
        If Griglia.RowsCount <= 1 Then Exit Sub

        If MsgBox(LM.T("Cancellare tutto?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Obterex") = vbYes Then
            Griglia.Rows.RemoveRange(1, Griglia.RowsCount - 1)
        End If
    End Sub
    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Imports codes and names from the Societa table of an Access .mdb. The file name is put into
    ''' ImportOrigare's connection string template at {0}.
    ''' </summary>
    Private Sub CmdImporta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImporta.Click
        Dim [OF] As New OpenFileDialog
        Dim risp As Short
        Dim rw As Short

        [OF].Filter = LM.T("Data Base (*.mdb)|*.mdb")
        [OF].ShowReadOnly = False
        If [OF].ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        If Griglia Is Nothing Then
            Exit Sub
        End If

        risp = MsgBox(LM.T("Cancellare le società già inserite?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, LM.T("Importa Elenco Origare"))

        ' Redimensioning to a single row keeps only the header row and clears all data rows.
        If risp = vbYes Then Griglia.Redim(1, Griglia.ColumnsCount)

        Cursor.Current = Cursors.WaitCursor

        ' From here on, any runtime error jumps to errore, which closes the reader and connection
        ' when they exist and reports error 32.
        On Error GoTo errore
        Dim str As String = String.Format(ImportOrigare.Instance.STRINGA_CONNESSIONE, [OF].FileName)
        Dim conn As New OleDb.OleDbConnection(str)
        Dim s As String

        conn.Open()
        s = "select * from Societa"
        Dim cm As OleDb.OleDbCommand = New OleDb.OleDbCommand(s, conn)
        Dim dr As OleDb.OleDbDataReader = cm.ExecuteReader

        Do While dr.Read

            ' Only non-null codes that pass TestNumero are added, stored as Integer cells
            ' alongside the name as text.
            If dr("CODSOC").GetType IsNot GetType(DBNull) AndAlso TestNumero(dr("CODSOC").ToString) Then
                rw = Griglia.RowsCount
                Griglia.Rows.Insert(rw)
                Griglia(rw, 0) = New Cell(dr("CODSOC"), GetType(Integer))
                Griglia(rw, 1) = New Cell(dr("Societa").ToString, GetType(String))

            End If
        Loop
        dr.Close()
        conn.Close()
        Cursor.Current = Cursors.Default
        ' Leaves before the errore label so the success path does not run the error handling.
        Exit Sub

errore:
        If Not dr Is Nothing Then dr.Close()
        If Not conn Is Nothing Then conn.Close()
        MsgBox(LM.T("Errore importazione elenco società."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 32))
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The button is disabled while the dialog and the import run, and it is re-enabled on both the
    ''' cancel path and the completion path.
    ''' </summary>
    Private Sub CmdImportaExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImportaExcel.Click
        CmdImportaExcel.Enabled = False
        Dim [of] As New OpenFileDialog
        [of].Filter = LM.T("File Excel (*.xls)|*.xls")
        [of].ShowReadOnly = False

        If [of].ShowDialog <> Windows.Forms.DialogResult.OK Then
            CmdImportaExcel.Enabled = True
            Exit Sub
        End If

        Try
            ImportaExcel([of].FileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

        Cursor.Current = Cursors.Default
        CmdImportaExcel.Enabled = True
    End Sub
    ''' <summary>
    ''' RowAdd is the grid row that receives sheet row 0: 1 to overwrite below the header, or
    ''' RowsCount to append. With 10 rows and sheet rows 0 to 4, RowAdd is 10, the grid grows to 15
    ''' rows, and data lands in rows 10 to 14. Sheet row 0 is copied as data, and the column count
    ''' becomes the sheet's.
    ''' </summary>
    Private Sub ImportaExcel(ByVal file As String)
        Dim RowAdd As Integer
        Dim rep As MsgBoxResult = MsgBox(LM.T("Cancellare l'elenco delle società già inserite?"), CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle), LM.T("Importa Elenco Excel"))
        If rep = MsgBoxResult.Yes Then
            RowAdd = 1
        Else
            RowAdd = Griglia.RowsCount
        End If
        Cursor.Current = Cursors.WaitCursor

        Dim doc As CompoundDocument = CompoundDocument.Open(file)
        Try
        Dim data As Byte() = doc.GetStreamData("Workbook")
        ' Return inside the Try still runs the Finally, so the document is closed on every exit.
        If data Is Nothing Then Return

        If Griglia Is Nothing Then Exit Sub
        Dim book As ExcelLibrary.SpreadSheet.Workbook = WorkbookDecoder.Decode(New MemoryStream(data))
        If book Is Nothing OrElse book.Worksheets.Count <= 0 Then Return

        ' Only the first worksheet of the chosen file is imported.
        Dim sheet As ExcelLibrary.SpreadSheet.Worksheet = book.Worksheets.Item(0)
        Griglia.Redim(sheet.Cells.LastRowIndex + RowAdd + 1, sheet.Cells.LastColIndex + 1)
        For Each pair As QiHe.CodeLib.Pair(Of QiHe.CodeLib.Pair(Of Integer, Integer), ExcelLibrary.SpreadSheet.Cell) In sheet.Cells
            Griglia(pair.Left.Left + RowAdd, pair.Left.Right) = New Cell(pair.Right.Value, pair.Right.Value.GetType())
        Next
        Finally
            doc.Close()
        End Try
        doc = Nothing
    End Sub
    ''' <summary>
    ''' Converts each name in column 1 to lower case and then to proper case, so "ASD ROMA NORD"
    ''' becomes "Asd Roma Nord". Cells holding Nothing are left as they are.
    ''' </summary>
    Private Sub cmdMinuscolo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMinuscolo.Click
        If Griglia Is Nothing Then Exit Sub

        Dim i As Integer
        If MsgBox(LM.T("Convertire i nomi in minuscolo (prima lettera maiuscola)?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Obterex") = vbYes Then
            For i = 1 To Griglia.RowsCount - 1
                If Not Griglia(i, 1).Value Is Nothing Then Griglia(i, 1).Value = StrConv(StrConv(Griglia(i, 1).Value, VbStrConv.Lowercase), VbStrConv.ProperCase)
            Next
        End If
    End Sub
    Private Sub cmdSostituisci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSostituisci.Click
    End Sub
    ''' <summary>
    ''' Order matters: the interface is translated, then Open creates the grids, and the Internet
    ''' button is enabled according to blnUseSportIdent. LoadViews then creates the views that the
    ''' duplicate check assigns.
    ''' </summary>
    Private Sub FrmElencoSocieta_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        Open()
        cmdInternet.Enabled = blnUseSportIdent
        LoadViews()
    End Sub
    ''' <summary>
    ''' Saves on every close, whatever the way the form is closed. It then reloads the shared list
    ''' through Elenchi.Instance.CaricaSocieta so the rest of the program sees the edits. A reload
    ''' error is shown but does not stop the form from closing.
    ''' </summary>
    Private Sub FrmElencoSocieta_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Save()
        Try
            Elenchi.Instance.CaricaSocieta()
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Si è verificato un errore inaspettato."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    Private ViewArancio As SourceGrid.Cells.Views.Cell
    Private Sub LoadViews()
        ViewArancio = New SourceGrid.Cells.Views.Cell()
        ViewArancio.BackColor = ColorTranslator.FromOle(COLORE_ARANCIO)

        ViewBianco = New SourceGrid.Cells.Views.Cell

        SelView = New SourceGrid.Cells.Views.Cell()
        SelView.BackColor = Color.LightSeaGreen
    End Sub
    ''' <summary>
    ''' Converts every name in column 1 to upper case after confirmation.
    ''' </summary>
    Private Sub cmdMaiuscolo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMaiuscolo.Click
        If Griglia Is Nothing Then Exit Sub

        If MsgBox(LM.T("Convertire i nomi in maiuscolo?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Obterex") = vbYes Then
            For i As Integer = 1 To Griglia.RowsCount - 1
                Griglia(i, 1).Value = StrConv(Griglia(i, 1).Value, VbStrConv.Uppercase)
            Next
        End If
    End Sub
    Private Sub cmdInternet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdInternet.Click
        ImportaInternet()
    End Sub

    ''' <summary>
    ''' Holds the user's answer to the clear question until the asynchronous download completes,
    ''' because the completion handler cannot receive it as a parameter.
    ''' </summary>
    Dim CancellaDati As Boolean = False

    ''' <summary>
    ''' Asks whether to clear the list, shows the wait form and starts an asynchronous download into
    ''' a temporary file. XmlDownloadFileCompletedFISO continues the work once the download
    ''' finishes.
    ''' </summary>
    Private Sub ImportaInternet()
        Select Case MsgBox(LM.T("Cancellare l'elenco delle società già inserite?"), MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, LM.T("Importa Elenco da Internet"))
            Case MsgBoxResult.Yes
                CancellaDati = True
            Case MsgBoxResult.No
                CancellaDati = False
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select

        FrmWait.Show()
        ' DoEvents lets the wait form paint before the download starts.
        Application.DoEvents()

        Dim client As New WebClient
        ' The path is kept in a field because the completion handler and the loader read the
        ' downloaded file from it.
        TempFile = Path.GetTempFileName()
        AddHandler client.DownloadFileCompleted, AddressOf XmlDownloadFileCompletedFISO
        Dim url As String = "https://www.fiso.it/script/esportazioni/getOrganisationList/"
        client.DownloadFileAsync(New Uri(url), TempFile)
    End Sub

    ''' <summary>
    ''' Asks for a year, which defaults to the current one, and downloads that year's list. An empty
    ''' answer or a cancelled dialog stops before anything else. XmlDownloadFileCompleted then
    ''' passes the file to LoadFile.
    ''' </summary>
    Private Sub ImportaInternetOld()
        Dim ris As String = InputBox(LM.T("Inserire l'anno dell'elenco società che si vuole importare."), LM.T("Elenco Società da internet"), Date.Now.Year.ToString)
        If String.IsNullOrEmpty(ris) Then Exit Sub

        Select Case MsgBox(LM.T("Cancellare l'elenco delle società già inserite?"), MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, LM.T("Importa Elenco da Internet"))
            Case MsgBoxResult.Yes
                CancellaDati = True
            Case MsgBoxResult.No
                CancellaDati = False
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select

        FrmWait.Show()
        Application.DoEvents()

        Dim client As New WebClient
        TempFile = Path.GetTempFileName()
        AddHandler client.DownloadFileCompleted, AddressOf XmlDownloadFileCompleted
        Dim url As String = String.Format("http://www.vendor.example/software/obterex/webservice/elenchi/scarico_dati_societa.php?anno={0}", ris)
        client.DownloadFileAsync(New Uri(url), TempFile)
    End Sub

    ''' <summary>
    ''' Path of the temporary file the most recent download writes to; it is shared between the code
    ''' that starts the download and the code that handles its completion.
    ''' </summary>
    Private TempFile As String = ""

    ''' <summary>
    ''' Dismisses the wait form first, so it closes whether the download failed or succeeded. A
    ''' connection error is reported and nothing is loaded.
    ''' </summary>
    Private Sub XmlDownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        frmMain.ResetWaitForm()

        If Not e.Error Is Nothing Then
            MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            LoadFile()
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as XmlDownloadFileCompleted, but it hands the file to the IOF parser with the Fiso
    ''' extension and passes the stored CancellaDati answer.
    ''' </summary>
    Private Sub XmlDownloadFileCompletedFISO(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        frmMain.ResetWaitForm()

        If Not e.Error Is Nothing Then
            MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            LoadFileIOF(TempFile, CancellaDati, Impex.IofExtension.Fiso)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Reads each T element under dati_fiso/elenco, taking child A as the code and child B as the
    ''' name. Entries with a missing or empty A or B are skipped. Codes are dictionary keys, so a
    ''' repeated code keeps only its last name.
    ''' </summary>
    Private Sub LoadFile()
        If Griglia Is Nothing Then Exit Sub

        Dim doc As New XmlDocument()
        doc.Load(TempFile)

        ' pulizia e storing delle diverse società.
        Dim societa As New Dictionary(Of String, String)
        For Each childnode As XmlNode In doc.SelectNodes("dati_fiso/elenco/T")
            Dim node As XmlNode = childnode.SelectSingleNode("A")
            If node Is Nothing Then Continue For

            Dim id As String = node.InnerText
            If String.IsNullOrEmpty(id) Then Continue For

            node = childnode.SelectSingleNode("B")
            If node Is Nothing Then Continue For

            Dim nomeSocieta As String = node.InnerText
            If String.IsNullOrEmpty(nomeSocieta) Then Continue For

            societa(id) = nomeSocieta
        Next

        ' Clearing happens after parsing, so if doc.Load throws, the grid is left unchanged.
        If CancellaDati Then Griglia.Redim(1, Griglia.ColumnsCount)

        ' Riga di caricamento
        For Each id As String In societa.Keys
            Dim rw As Integer = Griglia.RowsCount
            Griglia.Rows.Insert(rw)

            ' Codes from this source are stored as text, unlike the Integer codes from the Access
            ' import.
            Griglia(rw, 0) = New Cell(id, GetType(String))
            Griglia(rw, 1) = New Cell(societa(id), GetType(String))
        Next

        ' The temporary file is removed after loading; a failed deletion is ignored.
        Try
            IO.File.Delete(TempFile)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Parses the file with ImportIof30 using the given extension (Fiso for the download, Standard
    ''' for a user file). Each organisation's Id and Name are then appended as text cells.
    ''' </summary>
    Private Sub LoadFileIOF(ByVal file As String, ByVal cancella As Boolean, ByVal [type] As Impex.IofExtension)
        If Griglia Is Nothing Then Exit Sub

        If cancella Then Griglia.Redim(1, Griglia.ColumnsCount)

        Dim soc As List(Of Impex.IofOrganisation) = Nothing
        Try
            soc = Impex.ImportIof30.Instance.ImportOrganisationList(file, [type])
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Exit Sub
        End Try

        For Each id As Impex.IofOrganisation In soc
            Dim rw As Integer = Griglia.RowsCount
            Griglia.Rows.Insert(rw)

            Griglia(rw, 0) = New Cell(id.Id, GetType(String))
            Griglia(rw, 1) = New Cell(id.Name, GetType(String))
        Next

        Try
            IO.File.Delete(TempFile)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Imports an IOF 3.0 OrganisationList chosen by the user. Yes clears the list first, Cancel
    ''' aborts and re-enables the button, and any other answer imports without clearing.
    ''' </summary>
    Private Sub CmdImportaIOF30_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdImportaIOF30.Click
        CmdImportaIOF30.Enabled = False

        Dim [of] As New OpenFileDialog
        [of].Filter = LM.T("File OrganisationList IOF 3.0 (*.xml)|*.xml")
        [of].ShowReadOnly = False

        If [of].ShowDialog <> Windows.Forms.DialogResult.OK Then
            CmdImportaIOF30.Enabled = True
            Exit Sub
        End If

        Dim del As Boolean = False
        Select Case MsgBox(LM.T("Cancellare l'elenco delle società già inserite?"), MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.Question, LM.T("Importa Elenco da Internet"))
            Case MsgBoxResult.Yes
                del = True
            Case MsgBoxResult.Cancel
                CmdImportaIOF30.Enabled = True
                Exit Sub
        End Select

        Try
            LoadFileIOF([of].FileName, del, Impex.IofExtension.Standard)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
        CmdImportaIOF30.Enabled = True
    End Sub

    ''' <summary>
    ''' Creates a new list with only the translated Codice/Nome header row and makes it current. Its
    ''' name serves as the tab text, the Griglie key and the future sheet name.
    ''' </summary>
    Private Sub AggiungiLista(ByVal nome As String)
        Dim page As New TabPage(nome)
        Dim gr As New Grid()
        gr.Dock = DockStyle.Fill
        gr.Redim(1, 2)
        gr.FixedRows = 1

        gr(0, 0) = New ColumnHeader(LM.T("Codice"))
        gr(0, 1) = New ColumnHeader(LM.T("Nome"))

        gr.Columns(0).Width = 60
        gr.Columns(1).Width = 200

        page.Controls.Add(gr)
        tabControlSheets.TabPages.Add(page)
        ' IdGriglia is also set directly below, so the new grid is current even without relying on
        ' the selection event.
        tabControlSheets.SelectedTab = page

        IdGriglia = nome
        Griglie(nome) = gr

    End Sub

    ''' <summary>
    ''' Lets the user pick a nation and uses its code as the new list's name. The loop rejects a
    ''' code already in Griglie, because names must be unique as dictionary keys and sheet names.
    ''' </summary>
    Private Sub cmdAggiungiLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAggiungiLista.Click
        Dim frm As New FrmSelNazione()
        frm.ShowDialog()
        If frm.Nazione Is Nothing Then Exit Sub

        ' Ora controllo che non sia presente
        For Each naz As String In Griglie.Keys
            If naz = frm.Nazione.Codice Then
                MessageBox.Show(LM.T("Codice nazione già usato."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next

        AggiungiLista(frm.Nazione.Codice)
    End Sub

    ''' <summary>
    ''' Refuses to delete the last remaining list. Otherwise, after confirmation, it removes the
    ''' selected list from Griglie by its tab text and then removes the tab page. The resulting
    ''' selection change updates IdGriglia through the tab event.
    ''' </summary>
    Private Sub cmdEliminaLista_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEliminaLista.Click

        ' Prima devo controllare la griglia corrente.
        If tabControlSheets.TabPages.Count <= 1 Then
            MessageBox.Show(LM.T("Impossibile eliminare, almeno un elenco società deve essere presente."), LM.T("Elimina"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show(LM.T("Eliminare elenco '{0}'?", tabControlSheets.SelectedTab.Text), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        If Griglie.ContainsKey(tabControlSheets.SelectedTab.Text) Then Griglie.Remove(tabControlSheets.SelectedTab.Text)
        tabControlSheets.TabPages.Remove(tabControlSheets.SelectedTab)

    End Sub

    ''' <summary>
    ''' The tab text is the key into Griglie, so this keeps Griglia pointing at the visible grid.
    ''' </summary>
    Private Sub tabControlSheets_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControlSheets.SelectedIndexChanged
        Dim tab As TabPage = tabControlSheets.SelectedTab
        If Not tab Is Nothing Then
            IdGriglia = tab.Text
        End If

    End Sub

    ''' <summary>
    ''' Opens the help file FileGuida at a fixed topic id.
    ''' </summary>
    Private Sub FrmElencoSocieta_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, CStr(1045))
    End Sub
End Class
