' Lets the user edit the lists of clubs stored in Elenchi.Instance.Societa, keyed by nation code,
' with one SourceGrid grid per tab and one tab per nation. On load every list is copied into a
' grid with a fixed header row and six columns: code, name, IOF id, phone, mail and region.
' Commands then change the current grid, which the Griglia property picks by IdGriglia. Rows can
' be imported from an Access database, an .xls sheet, a local IOF 3.0 file or a list downloaded
' from fiso.it. Closing the form calls Save, which rebuilds the shared dictionary from the grids
' and writes it out, so the grids are the only source of truth while the form is open.
Imports System.Data.OleDb
Imports System.Net
Imports System.IO
Imports System.Xml
Imports Evnovo.Nations
Imports Evnovo.Windows
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Dati

''' <summary>
''' Griglie holds the grids by nation key, and IdGriglia names the one the buttons act on. Tab texts
''' are used as those keys, so a tab's text must stay equal to its key.
''' </summary>
Friend Class FrmElencoSocietaEx
	Inherits System.Windows.Forms.Form
	
	Public SelView As New SourceGrid.Cells.Views.Cell
	Public ViewBianco As SourceGrid.Cells.Views.Cell
	Private ViewArancio As SourceGrid.Cells.Views.Cell

	''' <summary>
	''' ColorTranslator.FromOle reads this value as 0x00BBGGRR, so &amp;H80C0FF gives red FF, green
	''' C0 and blue 80, a light orange used to mark duplicate codes.
	''' </summary>
	Private Const COLORE_ARANCIO = &H80C0FF
	Private Const COLORE_ROSSO = &H8080FF

    ''' <summary>
    ''' Starts as "ITA", and CaricaElenco replaces it with the first key it enumerates. After that
    ''' only a change of tab or AggiungiLista changes it.
    ''' </summary>
    Private IdGriglia As String = "ITA"
	Private Griglie As New Dictionary (Of String, SourceGrid.Grid)
    Private NazEditor As SourceGrid.Cells.Editors.ComboBox = GridEditors.Instance.CreaEditorNazioni()
    Private DateEditor As new SourceGrid.Cells.Editors.DateTimePicker()

    ''' <summary>
    ''' Kept in fields rather than passed as arguments because the download finishes asynchronously.
    ''' The completion handler reads the user's clear choice and the temp file path from here.
    ''' </summary>
    Private CancellaDati As Boolean = false
    Private TempFile As String = ""

    ''' <summary>
    ''' Returns Nothing when the current key has no grid, and every command that uses the grid
    ''' checks for that first.
    ''' </summary>
    Public ReadOnly Property Griglia() As SourceGrid.Grid
        Get

            If Griglie.ContainsKey(IdGriglia) Then

                Return Griglie(IdGriglia)

            End If

            Return Nothing

        End Get
    End Property

    ''' <summary>
    ''' Builds one tab and grid per nation. The "ITA" key is created empty when it is missing, so
    ''' the form always has at least one tab. Row 0 is the header, so a list of N clubs gives N + 1
    ''' rows.
    ''' </summary>
    Private Sub CaricaElenco()

        tabControlSheets.TabPages.Clear()

        Dim first As Boolean = True

        If Not Elenchi.Instance.Societa.ContainsKey("ITA") Then
            Elenchi.Instance.Societa("ITA") = New Dictionary(Of Integer, ElencoSocieta)
        End If

        For Each nazione In Elenchi.Instance.Societa.Keys

            Dim elenco = Elenchi.Instance.Societa(nazione)

            Dim tab As New TabPage(nazione)
            Dim nuovaGriglia As New SourceGrid.Grid()
            With nuovaGriglia
                .Dock = DockStyle.Fill
                .Redim(elenco.Count + 1, 6)
                .FixedRows = 1
                CaricaIntestazioneGriglia(nuovaGriglia)

                Dim i As Integer = 1
                ' Rows follow the enumeration order of the nation's dictionary. Row i holds the
                ' i-th club, starting at 1 below the header.
                For Each soc In elenco.Values
                    .Item(i, 0) = New SourceGrid.Cells.Cell(soc.Codice, GetType(Integer))
                    .Item(i, 1) = New SourceGrid.Cells.Cell(soc.Nome, GetType(String))
                    .Item(i, 2) = New SourceGrid.Cells.Cell(soc.Iof, GetType(String))
                    .Item(i, 3) = New SourceGrid.Cells.Cell(soc.Telefono, GetType(String))
                    .Item(i, 4) = New SourceGrid.Cells.Cell(soc.Mail, GetType(String))
                    .Item(i, 5) = New SourceGrid.Cells.Cell(soc.Regione, GetType(String))

                    i += 1
                Next

                If .ColumnsCount >= 2 Then
                    LarghezzaColonneGriglia(nuovaGriglia)
                End If

            End With

            tab.Controls.Add(nuovaGriglia)
            tabControlSheets.TabPages.Add(tab)
            Griglie(nazione) = nuovaGriglia
            ' The first nation enumerated becomes the current grid. This matches the first tab
            ' added, which the tab control shows as selected.
            If first Then
                IdGriglia = nazione
                first = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills row 0 only. The labels go through LM.T, so they appear in the user's language.
    ''' </summary>
    Private Sub CaricaIntestazioneGriglia(ByVal dgvCells As SourceGrid.Grid)

        With dgvCells
            ' intestazioni delle colonne
            .Item(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Codice"))
            .Item(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Nome"))
            .Item(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Iof"))
            .Item(0, 3) = New SourceGrid.Cells.ColumnHeader(LM.T("Tel."))
            .Item(0, 4) = New SourceGrid.Cells.ColumnHeader(LM.T("Mail"))
            .Item(0, 5) = New SourceGrid.Cells.ColumnHeader(LM.T("Regione"))
        End With
    End Sub

    Private Sub LarghezzaColonneGriglia(ByVal dgvCells As SourceGrid.Grid)

        With dgvCells.Columns

            .Item(0).Width = 50
            .Item(1).Width = 200
            .Item(2).Width = 60
            .Item(3).Width = 70
            .Item(4).Width = 70
            .Item(5).Width = 60

        End With

    End Sub

    ''' <summary>
    ''' Finds the first entry in PDF.NazioniISO whose alpha-3 or IOC code equals code. Returns its
    ''' flag, or Nothing when no entry matches or loading the flag throws.
    ''' </summary>
    Private Function GetImmagineNazione(ByVal code As String) As Image
        For Each v In PDF.NazioniISO
            If v.IsoA3 = code Or v.IOC = code Then
                Try
                    Return DatiNazione.GetBandieraNazione(v)
                Catch ex As Exception
                    Return Nothing
                End Try
            End If
        Next
        Return Nothing
    End Function
    ' Salvataggio del registro
    Private Sub Save()

        ' With no grids the shared dictionary is left untouched. Otherwise it is cleared and
        ' rebuilt, so a nation whose tab was removed is dropped from what gets saved.
        If Griglie.Count <= 0 Then Exit Sub

        Elenchi.Instance.Societa.Clear

        For Each i In Griglie.Keys

            Dim grigliaNaz = Griglie(i)
            If grigliaNaz Is Nothing Then Continue For

            Dim elenco As New Dictionary(Of Integer, ElencoSocieta)
            Elenchi.Instance.Societa(i) = elenco

            ' Row 0 is the header and is skipped. Each cell value is assigned to the club fields
            ' through late-bound conversion.
            For j As Integer = 1 To grigliaNaz.RowsCount - 1

                Dim soc As New ElencoSocieta
                soc.Nazione = i
                soc.Codice = grigliaNaz.Item(j, 0).Value
                soc.Nome = grigliaNaz.Item(j, 1).Value
                soc.Iof = grigliaNaz.Item(j, 2).Value
                soc.Telefono = grigliaNaz.Item(j, 3).Value
                soc.Mail = grigliaNaz.Item(j, 4).Value
                soc.Regione = grigliaNaz.Item(j, 5).Value
                ' Rows with a code of 0 or less are not saved. Excel rows with no name are written
                ' with code 0, so they are dropped here. Two rows with the same code keep only the
                ' later one: codes 12, 12 store just the second row.
                If soc.Codice > 0 Then
                    elenco(soc.Codice) = soc
                End If
            Next

        Next

        ' Runs after all lists are rebuilt and before the database write, so whatever it adds is
        ' saved too.
        Elenchi.Instance.AggiungiSenzaSocieta()

        Elenchi.Instance.SalvaSocietaDB()
    End Sub


    Private Sub CmdAggiungi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAggiungi.Click
        If Griglia Is Nothing Then Exit Sub

        ' Appends after the last row with a placeholder code of 1000 and empty text cells. It then
        ' focuses the new row so it can be edited at once.
        Dim i As Integer = Griglia.RowsCount
        Griglia.Rows.Insert(i)
        Griglia.Item(i, 0) = New SourceGrid.Cells.Cell(1000, GetType(Integer))
        Griglia.Item(i, 1) = New SourceGrid.Cells.Cell("", GetType(String))
        Griglia.Item(i, 2) = New SourceGrid.Cells.Cell("", GetType(String))
        Griglia.Item(i, 3) = New SourceGrid.Cells.Cell("", GetType(String))
        Griglia.Item(i, 4) = New SourceGrid.Cells.Cell("", GetType(String))
        Griglia.Item(i, 5) = New SourceGrid.Cells.Cell("", GetType(String))
        Griglia.Selection.FocusRow(i)
    End Sub

    ''' <summary>
    ''' Compares each code with every other row's code, which is quadratic in the row count. With
    ''' codes 5, 7, 5 in rows 1 to 3, rows 1 and 3 turn orange and row 2 is reset to the plain view.
    ''' Colours from an earlier check are overwritten on each run.
    ''' </summary>
    Private Sub cmdControllo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdControllo.Click

        ' controlla le righe con codici uguali
        ' Inizializzazione delle variabili

        If Griglia Is Nothing Then Exit Sub

        Dim Controllo As Short
        Dim i As Short
        Dim UnaCellaDuplicata As Boolean
        Dim valore As Integer

        ' The button is disabled while the loop runs and enabled again at the end.
        cmdControllo.Enabled = False

        ' Inizializzazzdione della proggress bar (customizzazione)
        Barra.Value = 0
        Barra.Maximum = Griglia.RowsCount
        Barra.Visible = True


        For Controllo = 1 To Griglia.RowsCount - 1

            valore = Griglia.Item(Controllo, 0).Value

            ' Ciclo di controllo
            UnaCellaDuplicata = False
            For i = 1 To Griglia.RowsCount - 1
                If valore = Griglia.Item(i, 0).Value Then
                    If Not Controllo = i Then
                        UnaCellaDuplicata = True
                        Exit For
                    End If
                End If
            Next

            ' Customizzazione della bara di progresso
            Barra.Value = Controllo

            If UnaCellaDuplicata Then
                Griglia.Item(Controllo, 0).View = ViewArancio
            Else
                Griglia.Item(Controllo, 0).View = ViewBianco
            End If

        Next

        ' Fine del conteggio e finalizzazione della progress bar
        Barra.Visible = False

        cmdControllo.Enabled = True


        If Griglia IsNot Nothing Then
            Griglia.Refresh()
        End If

        Exit Sub


    End Sub

    Private Sub CmdElimina_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdElimina.Click

        If Griglia Is Nothing Then Exit Sub

        ' The RowInfo objects are captured before anything is removed. Each removal then uses
        ' r.Index, which already reflects earlier removals, so deleting rows 2 and 3 does not end
        ' up removing the wrong row after the shift.
        Dim idx As Integer() = Griglia.Selection.GetSelectionRegion().GetRowsIndex()

        Dim rows((idx.Length) - 1) As SourceGrid.RowInfo
        Dim i As Integer
        For i = 0 To rows.Length - 1
            rows(i) = Griglia.Rows(idx(i))
        Next

        For Each r As SourceGrid.RowInfo In rows
            Griglia.Rows.Remove(r.Index)
        Next

    End Sub

    Private Sub cmdEliminaTutto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdEliminaTutto.Click
        If Griglia Is Nothing Then Exit Sub

        ' Row 0 is the header, so a grid with only that row has nothing to delete. RemoveRange
        ' starts at 1 to keep the header.
        If Griglia.RowsCount <= 1 Then Exit Sub

        If (MsgBox(LM.T("Cancellare tutto?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Obterex") = MsgBoxResult.Yes) Then
            Griglia.Rows.RemoveRange(1, Griglia.RowsCount - 1)
        End If

    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads the Societa table of an Access file through OleDb. It only appends rows whose CODSOC
    ''' is not null and passes TestNumero. The name comes from the Societa column, and the other
    ''' four columns are blank.
    ''' </summary>
    Private Sub CmdImporta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImporta.Click
        ' Acquisizione dei dati da database esterno
        ' tabella Societa

        Dim Controllo As Short
        Dim cancellaProva As Short
        Dim dlgfile As New OpenFileDialog()

        dlgfile.Filter = LM.T("Data Base (*.mdb)|*.mdb")
        dlgfile.ShowReadOnly = False

        Dim r = dlgfile.ShowDialog()
        If r <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        If Griglia Is Nothing Then
            Exit Sub
        End If

        ' Azzeramento della tabella

        cancellaProva = MsgBox(LM.T("Cancellare le società già inserite?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LM.T("Importa Elenco Origare"))


        If cancellaProva = MsgBoxResult.Yes Then
            ' Shrinking the grid to one row keeps the header and drops every club row before the
            ' import.
            Griglia.Redim(1, Griglia.ColumnsCount)
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' From here any runtime error jumps to ErrParser. That handler shows an error and closes
        ' whichever of the reader and connection was created.
        On Error GoTo ErrParser
        ' Caricamento della connessione
        Dim stringaConnessione As String = String.Format(ImportOrigare.Instance.STRINGA_CONNESSIONE, dlgfile.FileName)

        Dim connessione As New System.Data.OleDb.OleDbConnection(stringaConnessione)
        connessione.Open()
        Dim query As String = "select * from Societa"
        Dim cmd As New System.Data.OleDb.OleDbCommand(query, connessione)
        Dim oleReader As System.Data.OleDb.OleDbDataReader = cmd.ExecuteReader()
        Dim Cella As Object


        ' Scansione del database
        While oleReader.Read()

            If oleReader("CODSOC").GetType IsNot GetType(DBNull) AndAlso TestNumero(oleReader("CODSOC").ToString) Then
                Controllo = Griglia.RowsCount

                Griglia.Rows.Insert(Controllo)

                Cella = oleReader("CODSOC")
                Griglia.Item(Controllo, 0) = New SourceGrid.Cells.Cell(Cella, GetType(Integer))
                Cella = oleReader("Societa").ToString
                Griglia.Item(Controllo, 1) = New SourceGrid.Cells.Cell(Cella, GetType(String))

                Griglia.Item(Controllo, 2) = New SourceGrid.Cells.Cell("", GetType(String))
                Griglia.Item(Controllo, 3) = New SourceGrid.Cells.Cell("", GetType(String))
                Griglia.Item(Controllo, 4) = New SourceGrid.Cells.Cell("", GetType(String))
                Griglia.Item(Controllo, 5) = New SourceGrid.Cells.Cell("", GetType(String))
                Controllo = Controllo + 1

            End If
        End While

        oleReader.Close()
        connessione.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

ErrParser:
        MsgBox(LM.T("Errore importazione elenco società."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 20 + 12))
        If oleReader IsNot Nothing Then oleReader.Close()
        If connessione IsNot Nothing Then connessione.Close()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

    End Sub


    ''' <summary>
    ''' Disabling the button prevents a second import from starting while one runs. Every path out
    ''' of this handler enables it again and restores the cursor.
    ''' </summary>
    Private Sub CmdImportaExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImportaExcel.Click

        CmdImportaExcel.Enabled = False
        Dim dlgfile As New OpenFileDialog()
        dlgfile.Filter = LM.T("File Excel (*.xls)|*.xls")
        dlgfile.ShowReadOnly = False

        Dim r = dlgfile.ShowDialog()
        If r <> Windows.Forms.DialogResult.OK Then
            CmdImportaExcel.Enabled = True
            Exit Sub
        End If


        Try
            ImportaExcel(dlgfile.FileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        CmdImportaExcel.Enabled = True

    End Sub

    ''' <summary>
    ''' Reads the first worksheet of a binary .xls file. It does this by taking the "Workbook"
    ''' stream out of the compound document and decoding it with ExcelLibrary. Sheet row 0 is never
    ''' read, so the loop starts at sheet row 1.
    ''' </summary>
    Private Sub ImportaExcel(ByVal [file] As String)

        Dim riga As Integer

        ' riga is the number of club rows already in the grid. The sheet rows are written after
        ' those rows, or from row 1 when the user chose to clear. For example, with a header and 3
        ' clubs, riga is 3 and sheet row 1 goes to grid row 4.
        Dim cancellaProva = MsgBox(LM.T("Cancellare l'elenco delle società già inserite?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LM.T("Importa Elenco Excel"))
        If cancellaProva = MsgBoxResult.Yes Then
            riga = 0
        Else
            riga = Griglia.RowsCount - 1
            If riga < 0 Then
                riga = 0
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim document As ExcelLibrary.CompoundDocumentFormat.CompoundDocument = ExcelLibrary.CompoundDocumentFormat.CompoundDocument.Open([file])
        Try
        Dim WorkbookData() As Byte = document.GetStreamData("Workbook")

        ' Returning inside the Try still runs the Finally, which closes the compound document.
        If WorkbookData Is Nothing Then Return

        If Griglia Is Nothing Then
            Exit Sub
        End If

        Dim workBook As ExcelLibrary.SpreadSheet.Workbook

        workBook = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(New MemoryStream(WorkbookData))

        If workBook Is Nothing = False AndAlso workBook.Worksheets.Count > 0 Then

            Dim workSheet As ExcelLibrary.SpreadSheet.Worksheet = workBook.Worksheets(0)

            ' Sets the grid size to the header plus riga existing rows plus the sheet's rows,
            ' always with 6 columns.
            Griglia.Redim(workSheet.Cells.LastRowIndex + riga + 1, 6)

            For index As Integer = 1 To workSheet.Cells.LastRowIndex + 1

                ' A sheet row with an empty column 1 is written as code 0 with blank text. Save
                ' later skips it.
                If workSheet.Cells(index, 1).Value Is Nothing Then
                    If index + riga < Griglia.RowsCount Then
                        Griglia.Item(index + riga, 0) = New SourceGrid.Cells.Cell(0, GetType(Integer))
                        For j As Integer = 1 To 5
                            Griglia.Item(index + riga, j) = New SourceGrid.Cells.Cell("", GetType(String))
                        Next
                    End If
                    Continue For
                End If

                For j As Integer = 0 To 5
                    Dim val As Object = workSheet.Cells(index, j).Value
                    If val Is Nothing Then
                        If j = 0 Then
                            val = 0
                        Else
                            val = ""
                        End If
                    End If
                    If j = 0 Then
                        ' Sheet columns 0..5 map directly onto the grid columns. Empty cells
                        ' become "", or 0 for the code.
                        Griglia.Item(index + riga, j) = New SourceGrid.Cells.Cell(val, GetType(Integer))
                    Else
                        Griglia.Item(index + riga, j) = New SourceGrid.Cells.Cell(val, GetType(String))
                    End If
                Next

            Next

            ' The document is set to Nothing after it is closed, so the Finally block does not
            ' close it a second time.
            document.Close()
            document = Nothing
        End If
        Finally
            If document IsNot Nothing Then
                document.Close()
            End If
        End Try

    End Sub

    Private Sub cmdMinuscolo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMinuscolo.Click
        If Griglia Is Nothing Then Exit Sub

        If (MsgBox(LM.T("Convertire i nomi in minuscolo (prima lettera maiuscola)?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Obterex") = MsgBoxResult.Yes) Then

            For i As Integer = 1 To Griglia.RowsCount - 1
                If Griglia.Item(i, 1).Value IsNot Nothing Then
                    ' The text is lowered first and then converted to proper case. "ROSSI MARIO"
                    ' becomes "Rossi Mario".
                    Griglia.Item(i, 1).Value = StrConv(StrConv(Griglia.Item(i, 1).Value, vbLowerCase), vbProperCase)
                End If
            Next

        End If
    End Sub


    Private Sub cmdSostituisci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSostituisci.Click
        ' The find-and-replace dialog receives this form as its argument and runs modally.
        Dim frm As New FrmTrovaSostituisci(Me)
        frm.ShowDialog()
    End Sub


    Private Sub FrmElencoSocietaEx_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Translation runs before CaricaElenco creates the tabs, so the tab texts stay equal to
        ' the nation keys used by Griglie.
        LM.Translate(Me, ToolTip1)

        CaricaElenco()

        ' Internet import is only available when blnUseSportIdent is set.
        cmdInternet.Enabled = blnUseSportIdent

        LoadViews()

    End Sub


    ''' <summary>
    ''' Every close saves the grids back to the shared lists and the database, whichever button
    ''' closed the form. The auto-complete data is then reset so it is rebuilt from the saved lists.
    ''' </summary>
    Private Sub FrmElencoSocietaEx_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Save()
        Elenchi.Instance.ResetAutoComplete()
    End Sub

    ''' <summary>
    ''' Runs after CaricaElenco and before any check can run. cmdControllo is the code here that
    ''' assigns ViewArancio and ViewBianco to cells.
    ''' </summary>
    Private Sub LoadViews()
        ViewArancio = New SourceGrid.Cells.Views.Cell()
        With ViewArancio
            .BackColor = System.Drawing.ColorTranslator.FromOle(COLORE_ARANCIO)
        End With

        ViewBianco = New SourceGrid.Cells.Views.Cell()
        SelView = New SourceGrid.Cells.Views.Cell()
        With SelView
            .BackColor = Color.LightSeaGreen
        End With

    End Sub


    Private Sub cmdMaiuscolo_Click(sender As Object, e As EventArgs) Handles cmdMaiuscolo.Click
        If Griglia Is Nothing Then Exit Sub

        If (MsgBox(LM.T("Convertire i nomi in maiuscolo?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Obterex") = MsgBoxResult.Yes) Then

            For i As Integer = 1 To Griglia.RowsCount - 1
                Griglia.Item(i, 1).Value = StrConv(Griglia.Item(i, 1).Value, vbUpperCase)
            Next

        End If
    End Sub

    Private Sub cmdInternet_Click(sender As Object, e As EventArgs) Handles cmdInternet.Click

        ImportaInternet()
    End Sub

    Private Sub ImportaInternet()

        ' The two button styles combine as 2 Or 3, which equals 3, the Yes/No/Cancel set. That is
        ' why those three results are the ones handled. Yes and No only set the flag that the
        ' completion handler reads later.
        Select Case MsgBox(LM.T("Cancellare l'elenco delle società già inserite?"), MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, LM.T("Importa Elenco da Internet"))
            Case MsgBoxResult.Yes
                CancellaDati = True
            Case MsgBoxResult.No
                CancellaDati = False
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select

        ' The wait form is shown and the message loop is pumped once, so it paints before the
        ' download starts.
        FrmWait.Show()
        Application.DoEvents()

        Dim client As New WebClient
        ' GetTempFileName creates an empty file. DownloadFileAsync overwrites it, and the import
        ' deletes it when done.
        TempFile = System.IO.Path.GetTempFileName

        ' The FISO handler passes IofExtension.Fiso, which turns on the extra fixed rows in
        ' LoadFileIOF.
        AddHandler client.DownloadFileCompleted, AddressOf XmlDownloadFileCompletedFISO
        Dim url = "https://www.fiso.it/script/esportazioni/getOrganisationList/"
        client.DownloadFileAsync(New Uri(url), TempFile)

    End Sub

    ''' <summary>
    ''' Parses the downloaded file with the plain XML reader in LoadFile. A connection error is
    ''' shown and nothing is imported.
    ''' </summary>
    Private Sub XmlDownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        FrmMain.ResetWaitForm()
        If e.Error IsNot Nothing Then
            MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Try
            LoadFile()
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' WebClient raises this event through the synchronization context captured when the download
    ''' started. Starting from the UI thread lets it touch the grid directly.
    ''' </summary>
    Private Sub XmlDownloadFileCompletedFISO(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        FrmMain.ResetWaitForm()
        If e.Error IsNot Nothing Then
            MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Try
            LoadFileIOF(TempFile, CancellaDati, Impex.IofExtension.Fiso)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Reads pairs from dati_fiso/elenco/T nodes, with child A as the code and child B as the name.
    ''' Any node missing either value is skipped, and a repeated code keeps the last name. Only
    ''' columns 0 and 1 of each new row are filled, and the code cell is typed as String here.
    ''' </summary>
    Private Sub LoadFile()

        If Griglia Is Nothing Then Exit Sub

        Dim doc As New System.Xml.XmlDocument
        ' With no resolver, external entities and DTDs referenced by the downloaded file are not
        ' fetched.
        doc.XmlResolver = Nothing
        doc.Load(Me.TempFile)

        Dim societaNAZ As New Dictionary (Of String,String)      ' codice iof , nome soc
        For Each nodo As XmlNode In doc.SelectNodes("dati_fiso/elenco/T")

            Dim n As XmlNode = nodo.SelectSingleNode("A")
            If n Is Nothing Then Continue For

            Dim codice As String = n.InnerText
            If String.IsNullOrEmpty(codice) Then Continue For

            n = nodo.SelectSingleNode("B")
            If n Is Nothing Then Continue For

            Dim nome As String = n.InnerText
            If String.IsNullOrEmpty(nome) Then Continue For

            societaNAZ(codice) = nome
        Next

        If Me.CancellaDati Then
            ' Clearing happens only after the file has loaded and parsed. A malformed file
            ' therefore leaves the grid as it was.
            Griglia.Redim(1, Griglia.ColumnsCount)
        End If

        For Each codice In societaNAZ.Keys

            Dim i As Integer = Griglia.RowsCount

            Griglia.Rows.Insert(i)

            Griglia.Item(i, 0) = New SourceGrid.Cells.Cell(codice, GetType(String))
            Griglia.Item(i, 1) = New SourceGrid.Cells.Cell(societaNAZ(codice), GetType(String))

        Next

        ' A failed delete of the temp file is ignored.
        Try
            File.Delete(TempFile)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Appends one row per organisation returned by ImportIof30, and the name is passed through
    ''' NormalizzaNomeSocieta. When cancella is set, the grid is cut to its header before the file
    ''' is parsed. A parse error therefore leaves only the header.
    ''' </summary>
    Private Sub LoadFileIOF ( ByVal nomeFile As String , ByVal cancella As Boolean , ByVal type As Impex.IofExtension )

        If Griglia Is Nothing Then Exit Sub

        If cancella Then
            Griglia.Redim(1, Griglia.ColumnsCount)
        End If

        Dim societaNAZ As List(Of Impex.IofOrganisation) = Nothing

        Try
            societaNAZ = Impex.ImportIof30.Instance.ImportOrganisationList ( nomeFile , type )
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Exit Sub
        End Try

        ' These flags make sure each of the two fixed FISO rows is added at most once in an
        ' import.
        Dim addPBS As Boolean = True , addCBS As Boolean = True

        For Each s In societaNAZ

            Dim i As Integer = Griglia.RowsCount
            Griglia.Rows.Insert(i)
            Griglia.Item(i, 0) = New SourceGrid.Cells.Cell(s.Id, GetType(Integer))
            Griglia.Item(i, 1) = New SourceGrid.Cells.Cell(Helpers.Instance.NormalizzaNomeSocieta(s.Name), GetType(String))
            Griglia.Item(i, 2) = New SourceGrid.Cells.Cell(s.IofId, GetType(String))
            Griglia.Item(i, 3) = New SourceGrid.Cells.Cell(s.Phone, GetType(String))
            Griglia.Item(i, 4) = New SourceGrid.Cells.Cell(s.Mail, GetType(String))
            Griglia.Item(i, 5) = New SourceGrid.Cells.Cell(s.Region, GetType(String))

            If type = Impex.IofExtension.Fiso Then
                ' The Id is converted to an integer with 0 as the fallback, so a non-numeric Id
                ' never reaches either threshold.
                Dim num As Integer = Evnovo.Utils.Instance.ConvertTo(s.Id, 0)

                ' The extra row is appended right after the first organisation whose number
                ' reaches the threshold. With Ids 219, 223 and 480, it follows 223, and the second
                ' fixed row follows 480. If the first Id at or above 476 is also the first at or
                ' above 221, both rows follow it, with this one first.
                If num >= 221 AndAlso addPBS Then
                    ' aggiungo PBS
                    i = Griglia.RowsCount
                    Griglia.Rows.Insert(i)
                    Griglia.Item(i, 0) = New SourceGrid.Cells.Cell("0226", GetType(Integer))
                    Griglia.Item(i, 1) = New SourceGrid.Cells.Cell(Helpers.Instance.NormalizzaNomeSocieta("G.S. DELTA OR."), GetType(String))
                    Griglia.Item(i, 2) = New SourceGrid.Cells.Cell("", GetType(String))
                    Griglia.Item(i, 3) = New SourceGrid.Cells.Cell("", GetType(String))
                    Griglia.Item(i, 4) = New SourceGrid.Cells.Cell("", GetType(String))
                    Griglia.Item(i, 5) = New SourceGrid.Cells.Cell("LB", GetType(String))
                    addPBS = False
                End If

                If num >= 476 AndAlso addCBS Then
                    ' aggiungo CBS
                    i = Griglia.RowsCount
                    Griglia.Rows.Insert(i)
                    Griglia.Item(i, 0) = New SourceGrid.Cells.Cell("0490", GetType(Integer))
                    Griglia.Item(i, 1) = New SourceGrid.Cells.Cell(Helpers.Instance.NormalizzaNomeSocieta("G.M.O."), GetType(String))
                    Griglia.Item(i, 2) = New SourceGrid.Cells.Cell("", GetType(String))
                    Griglia.Item(i, 3) = New SourceGrid.Cells.Cell("", GetType(String))
                    Griglia.Item(i, 4) = New SourceGrid.Cells.Cell("", GetType(String))
                    Griglia.Item(i, 5) = New SourceGrid.Cells.Cell("LB", GetType(String))
                    addCBS = False
                End If

            End If

        Next

        Try
            ' This deletes the path in TempFile, not nomeFile, so a user-picked IOF file is never
            ' deleted here. Any error, including an empty path, is ignored.
            File.Delete(TempFile)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Imports a local IOF 3.0 organisation list with the Standard extension, so no fixed FISO rows
    ''' are added. The button stays disabled until the import ends or is cancelled.
    ''' </summary>
    Private Sub CmdImportaIOF30_Click(sender As Object, e As EventArgs) Handles CmdImportaIOF30.Click

        CmdImportaIOF30.Enabled = False
        Dim dlgfile As New OpenFileDialog()
        dlgfile.Filter = LM.T("File OrganisationList IOF 3.0 (*.xml)|*.xml")
        dlgfile.ShowReadOnly = False

        Dim r = dlgfile.ShowDialog()
        If r <> Windows.Forms.DialogResult.OK Then
            CmdImportaIOF30.Enabled = True
            Exit Sub
        End If

        Dim cancella As Boolean = False

        ' As in ImportaInternet, the styles combine to Yes/No/Cancel. No falls through with
        ' cancella still False, so rows are appended.
        Select Case MsgBox(LM.T("Cancellare l'elenco delle società già inserite?"), MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question, LM.T("Importa Elenco da Internet"))
            Case MsgBoxResult.Yes
                cancella = True
            Case MsgBoxResult.Cancel
                CmdImportaIOF30.Enabled = True
                Exit Sub
        End Select

        Try
            LoadFileIOF(dlgfile.FileName , cancella , Impex.IofExtension.Standard)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione elenco società."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

        CmdImportaIOF30.Enabled = True


    End Sub

    ''' <summary>
    ''' Creates an empty header-only grid for a new nation. It then makes it both the selected tab
    ''' and the current grid, so the next command acts on it.
    ''' </summary>
    Private Sub AggiungiLista ( ByVal nome As String)

        Dim tab As New TabPage( nome)
        Dim nuovaGriglia As New SourceGrid.Grid()
        With nuovaGriglia
            .Dock = DockStyle.Fill
            .Redim(1, 6)
            .FixedRows = 1
            CaricaIntestazioneGriglia(nuovaGriglia)
            LarghezzaColonneGriglia(nuovaGriglia)

        End With

        tab.Controls.Add(nuovaGriglia)
        tabControlSheets.TabPages.Add(tab)
        tabControlSheets.SelectedTab = tab
        IdGriglia = nome
        Griglie(nome) = nuovaGriglia

    End Sub

    Private Sub cmdAggiungiLista_Click(sender As Object, e As EventArgs) Handles cmdAggiungiLista.Click

        Dim dlg As New FrmSelNazione
        dlg.ShowDialog()

        If dlg.Nazione Is Nothing Then Exit Sub

        ' Nation codes must be unique among the open lists. A repeat is rejected before any tab is
        ' created.
        For Each s In Griglie.Keys
            If s = dlg.Nazione.Codice Then
                MessageBox.Show(LM.T("Codice nazione già usato."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
        Next

        AggiungiLista(dlg.Nazione.Codice)

    End Sub

    Private Sub cmdEliminaLista_Click(sender As Object, e As EventArgs) Handles cmdEliminaLista.Click

        ' At least one tab must remain, so the Griglia property still has a grid to return after
        ' the removal.
        If tabControlSheets.TabPages.Count <= 1 Then
            MessageBox.Show(LM.T("Impossibile eliminare, almeno un elenco società deve essere presente."), LM.T("Elimina"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub

        End If

        if MessageBox.Show(LM.T("Eliminare elenco '{0}'?",tabControlSheets.SelectedTab.Text),"",MessageBoxButtons.YesNo,MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub


        ' The grid is looked up by the tab text, which is its key. Once removed from Griglie, Save
        ' no longer writes that nation, and its list is dropped from the saved data.
        If Griglie.ContainsKey(tabControlSheets.SelectedTab.Text) Then
            Griglie.Remove(tabControlSheets.SelectedTab.Text)
        End If

        tabControlSheets.TabPages.Remove ( tabControlSheets.SelectedTab)

    End Sub

    Private Sub tabControlSheets_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabControlSheets.SelectedIndexChanged
        Dim tab = tabControlSheets.SelectedTab
        If tab IsNot Nothing Then
            ' Keeps IdGriglia on the tab the user is looking at, so every command acts on the
            ' visible grid.
            IdGriglia = tab.Text
        End If

    End Sub

    Private Sub FrmElencoSocieta_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' Opens FileGuida at a fixed topic id whenever help is requested on this form.
        Help.ShowHelp ( Me , FileGuida, HelpNavigator.TopicId, "1045" )
    End Sub

    ''' <summary>
    ''' The handler is empty, so text changes in Text1 have no effect.
    ''' </summary>
    Private Sub Text1_TextChanged(sender As Object, e As EventArgs) Handles Text1.TextChanged

    End Sub

    ''' <summary>
    ''' The handler is empty, so clicking the progress bar does nothing.
    ''' </summary>
    Private Sub Barra_Click(sender As Object, e As EventArgs) Handles Barra.Click

    End Sub
End Class
