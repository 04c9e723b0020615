' Shows and edits athlete lists, one tab and grid per nation code, on top of the shared dictionary
' Engine.Managers.Elenchi.Instance.Atleti. CaricaGriglie copies each nation's athletes into a
' List, and the grid is bound to that List through a BoundList. Every button, import and tab
' action works on the List of the current key IdGriglia, then calls RefreshGrid so the grid shows
' the change. When the form closes, Save rebuilds the shared dictionary from the Lists, keyed by
' Tessera, and persists it. IdGriglia follows the selected tab's text, so a tab's text must equal
' its key.
Imports Evnovo.Utils
Imports System.Net
Imports System.IO
Imports Evnovo
Imports Evnovo.Windows

Friend Class FrmElencoAtletiEx

    ' Tutto lo schieramento è così:
    ' L'elenco principale Atleti è il vecchio elenco di tutte le nazioni - lista atleti
    ' Viene mantenuto e presentato con delle liste mapped una per ogni nazione (codice)
    ' e una lista di stringhe (le keys)
    ' il mapping degli atleti dalla lista avviene così: key (codice nazione) -> Atletamanager lista atleti

    Private IdGriglia As String = "ITA"
    ''' <summary>
    ''' These three dictionaries share the same nation-code keys. CreaGriglia fills all three for a
    ''' key, while cmdEliminaLista removes the key only from Griglie.
    ''' </summary>
    Private Griglie As New Dictionary(Of String, SourceGrid.DataGrid)
    Private AtletiList As New Dictionary(Of String, List(Of Engine.Dati.ElencoAtleta))
    ''' <summary>
    ''' Each BoundList wraps the List stored under the same key, so a row added to or removed from
    ''' the List is the same row the grid shows after a refresh.
    ''' </summary>
    Private AtletiBindingList As New Dictionary(Of String, DevAge.ComponentModel.BoundList(Of Engine.Dati.ElencoAtleta))

    ''' <summary>
    ''' Returns Nothing when the current key has no grid, for example after its tab was removed.
    ''' Every handler checks this before it touches AtletiList(IdGriglia).
    ''' </summary>
    Private ReadOnly Property Griglia As SourceGrid.DataGrid
        Get
            If Griglie.ContainsKey(IdGriglia) Then
                Return Griglie(IdGriglia)
            Else
                Return Nothing
            End If
        End Get
    End Property

    ''' <summary>
    ''' Runs once from Load. It builds one tab per nation key found in the manager and makes the
    ''' first key the current one.
    ''' </summary>
    Private Sub CaricaGriglie()
        tabControlSheets.TabPages.Clear()

        Dim first As Boolean = True

        ' Creates an empty "ITA" list when it is missing, so the form always has at least one tab,
        ' even with an empty database.
        If Not Engine.Managers.Elenchi.Instance.Atleti.ContainsKey("ITA") Then
            Engine.Managers.Elenchi.Instance.Atleti("ITA") = New Dictionary(Of String, Engine.Dati.ElencoAtleta)
        End If

        For Each key In Engine.Managers.Elenchi.Instance.Atleti.Keys
            Dim page As New TabPage(key)
            Dim grid As SourceGrid.DataGrid = CreaGriglia(key)
            ' CreaGriglia must run first because it creates the empty AtletiList(key). AddRange
            ' then fills the same List that the BoundList wraps.
            AtletiList(key).AddRange(Engine.Managers.Elenchi.Instance.Atleti(key).Values)
            page.Controls.Add(grid)
            tabControlSheets.TabPages.Add(page)
            ' Only the first key, in the dictionary's enumeration order, becomes the starting
            ' IdGriglia.
            If first Then
                IdGriglia = key
                first = False
            End If
        Next

    End Sub

    ''' <summary>
    ''' Registers a new grid, List and BoundList under key and replaces any earlier entries for that
    ''' key. The List starts empty.
    ''' </summary>
    Private Function CreaGriglia(key As String) As SourceGrid.DataGrid
        Dim grid = New SourceGrid.DataGrid()
        grid.Dock = DockStyle.Fill
        CaricaColonne(grid, key)
        Griglie(key) = grid
        AtletiList(key) = New List(Of Engine.Dati.ElencoAtleta)
        AtletiBindingList(key) = New DevAge.ComponentModel.BoundList(Of Engine.Dati.ElencoAtleta)(AtletiList(key))
        ' New and delete are turned off in the grid itself, so rows are added or removed only
        ' through the form's buttons and imports. Editing cells in place stays allowed.
        AtletiBindingList(key).AllowDelete = False
        AtletiBindingList(key).AllowEdit = True
        AtletiBindingList(key).AllowNew = False
        grid.DataSource = AtletiBindingList(key)
        Return grid
    End Function

    Private CancellaDati As Boolean = False
    Private TempFile As String = ""

    ''' <summary>
    ''' Columns are bound by property name to ElencoAtleta. Each header text goes through the
    ''' language manager.
    ''' </summary>
    Private Sub CaricaColonne(ByVal grid As SourceGrid.DataGrid, ByVal key As String)
        Dim col As SourceGrid.ColumnInfo

        ' The first argument is the ElencoAtleta property the column binds to, so it must match
        ' the property name (case aside).
        col = grid.Columns.Add("Tessera", Module1.LM.T("Tessera"), GetType(String))
        col.Width = 50
        col = grid.Columns.Add("Cognome", Module1.LM.T("Cognome"), GetType(String))
        col.Width = 80
        col = grid.Columns.Add("Nome", Module1.LM.T("Nome"), GetType(String))
        col.Width = 70
        col = grid.Columns.Add("Data", Module1.LM.T("Data"), DateEditor)
        col.Width = 70
        col = grid.Columns.Add("Callero", Module1.LM.T("CalleRo"), GetType(Int32))
        col.Width = 70

        ' The club editor is built for this key, so each nation's grid offers its own clubs.
        ' NazEditor and DateEditor are form fields shared by all grids.
        Dim SocEditor = GridEditors.Instance.CreaEditorSocieta(key)

        col = grid.Columns.Add("CodiceSocieta", Module1.LM.T("Società"), SocEditor)
        col.Width = 130

        col = grid.Columns.Add("Nazione", Module1.LM.T("Nazione"), NazEditor)
        col.Width = 80

        col = grid.Columns.Add("Iof", Module1.LM.T("Iof"), GetType(Int32))
        col.Width = 50

        ' The empty first entry lets the sex value be left unset.
        Dim enSex As String() = {"", "M", "F"}
        Dim SexEditor As New SourceGrid.Cells.Editors.ComboBox(GetType(String), enSex, False)
        col = grid.Columns.Add("Sesso", Module1.LM.T("Sesso"), SexEditor)
        col.Width = 40

        col = grid.Columns.Add("Agonista", Module1.LM.T("Ago"), GetType(Boolean))
        col.Width = 40

        col = grid.Columns.Add("Note", Module1.LM.T("Note"), GetType(String))
        col.Width = 40

    End Sub

    ''' <summary>
    ''' Called on FormClosing. With no grids it returns before clearing anything, so the manager's
    ''' data stays as it was.
    ''' </summary>
    Private Sub Save()
        If Griglie.Count <= 0 Then
            Exit Sub
        End If

        ' Clears the shared dictionary and rebuilds it only from keys still in Griglie. A nation
        ' whose tab was removed is therefore dropped from the saved data.
        Engine.Managers.Elenchi.Instance.Atleti.Clear()
        For Each gr In Griglie.Keys

            ' Aggiorno
            Dim Atleti As New Dictionary(Of String, Engine.Dati.ElencoAtleta)
            For Each atl In AtletiList(gr)
                ' Tessera is the key of the saved dictionary, so rows without a card number are
                ' discarded. If two rows share a card, for example "123" twice, the later row in
                ' the List replaces the earlier one.
                If String.IsNullOrEmpty(atl.Tessera) Then
                    Continue For
                End If
                ' Stamps the tab's nation code on every athlete, whatever nation an import
                ' assigned to the record.
                atl.NazioneDB = gr
                atl.NazioneSocieta = gr
                Atleti(atl.Tessera) = atl
            Next
            Engine.Managers.Elenchi.Instance.Atleti(gr) = Atleti
        Next
        Engine.Managers.Elenchi.Instance.SalvaAtletiDB()

    End Sub

    Private Sub CmdAggiungi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAggiungi.Click
        If IsNothing(Griglia) Then
            Exit Sub
        End If
        Dim Nuovo As New Engine.Dati.ElencoAtleta
        ' A new row starts with today's date so the Data column always holds a value.
        Nuovo.Data = Now
        AtletiList(IdGriglia).Add(Nuovo)
        ' The row index assumes the header occupies row 0. After the Add, Count is then the index
        ' of the new last row.
        Griglia.Selection.FocusRow(AtletiList(IdGriglia).Count)
        RefreshGrid()
    End Sub

    Private Sub cmdCancellaTutto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancellaTutto.Click
        If IsNothing(Griglia) Then
            Exit Sub
        End If
        ' Does nothing on an empty list. Otherwise only the current tab's list is cleared, and
        ' only after the user confirms.
        If AtletiList(IdGriglia).Count <= 0 Then
            Exit Sub
        End If
        Dim Ris As MsgBoxResult = MsgBox(Module1.LM.T("Cancellare tutto?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Obterex")
        If Ris = MsgBoxResult.Yes Then
            AtletiList(IdGriglia).Clear()
        End If
        RefreshGrid()
    End Sub

    Private Sub CmdElimina_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdElimina.Click
        If IsNothing(Griglia) Then
            Exit Sub
        End If
        ' SelectedDataRows returns the bound ElencoAtleta objects, so each one is removed from the
        ' current List directly.
        Dim res() = Griglia.SelectedDataRows()
        If res.Length <= 0 Then
            Exit Sub
        End If
        For Each row As Engine.Dati.ElencoAtleta In res
            AtletiList(IdGriglia).Remove(row)
        Next
        RefreshGrid()
    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The List is changed directly rather than through the BoundList. Shrinking the width by one
    ''' pixel and restoring it, with a repaint after each step, makes the grid lay itself out again
    ''' and show the new row count.
    ''' </summary>
    Private Sub RefreshGrid()
        If IsNothing(Griglia) Then
            Exit Sub
        End If
        Dim w = Griglia.Width
        Griglia.Width = w - 1
        Griglia.Refresh()
        Griglia.Width = w
        Griglia.Refresh()
    End Sub

    Private Sub CmdImportaExcel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImportaExcel.Click
        ' The button stays disabled while the import runs and is enabled again on every exit path,
        ' including cancel and error.
        Me.CmdImportaExcel.Enabled = False
        Dim OP As New OpenFileDialog()
        OP.Filter = LM.T("File Excel (*.xls)|*.xls")
        OP.ShowReadOnly = False
        If OP.ShowDialog() <> DialogResult.OK Then
            Me.CmdImportaExcel.Enabled = True
            Exit Sub
        End If

        Try
            ImportaExcel(OP.FileName)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message,
                                   Module1.LM.T("Errore importazione elenco atleti."),
                                   ex,
                                   MessageBoxButtons.OK,
                                   ExtendedMessageBoxIcon.Error)
        End Try

        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.CmdImportaExcel.Enabled = True
    End Sub

    Private Sub ImportaExcel(ByVal file As String)
        ' The clear is asked and done before the file is opened. Answering Yes empties the current
        ' list even if the import then fails.
        Dim Ris As MsgBoxResult = MsgBox(Module1.LM.T("Cancellare l'elenco degli atleti già inseriti?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Importa Elenco Excel")
        If Ris = MsgBoxResult.Yes Then
            AtletiList(IdGriglia).Clear()
        End If


        ' Opens the .xls as a compound document and decodes its "Workbook" stream. A missing
        ' stream, grid, workbook or sheet ends the import without adding rows.
        Dim xls = ExcelLibrary.CompoundDocumentFormat.CompoundDocument.Open(file)
        Try
        Dim arr = xls.GetStreamData("Workbook")
        If arr Is Nothing Then
            Exit Sub
        End If
        If Griglia Is Nothing Then
            Exit Sub
        End If

        Dim Book As ExcelLibrary.SpreadSheet.Workbook = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(New System.IO.MemoryStream(arr))

        If Book Is Nothing Then
            Exit Sub
        End If
        If Book.Worksheets.Count <= 0 Then
            Exit Sub
        End If
        Dim Sheet As ExcelLibrary.SpreadSheet.Worksheet
        ' Only the first worksheet is read.
        Sheet = Book.Worksheets(0)


        Dim lastRow As Integer = Sheet.Cells.LastRowIndex

        ' Row 0 is taken as the header. Columns 0 to 10 map in order to Tessera, Cognome, Nome,
        ' Data, CalleRo, CodiceSocieta, Nazione, Iof, Sesso, Agonista and Note. Columns 11 and 12
        ' are read but ignored.
        For i As Integer = 1 To lastRow
            Dim Atleta As New Engine.Dati.ElencoAtleta()
            Atleta.NazioneDB = IdGriglia
            Atleta.NazioneSocieta = IdGriglia
            For x As Integer = 0 To 12
                ' Row i is the sheet row and x the column. Each row produces one athlete, even
                ' when all its cells are empty.
                Dim Obj As Object = Sheet.Cells(i, x).Value
                ' Empty cells become "" so each assignment gets a value (0 for the card and club).
                If Obj Is Nothing Then

                    Obj = ""
                End If
                Select Case x
                    Case 0
                        ' Text cells are assigned straight from Object, which relies on late-bound
                        ' conversion. A value that cannot convert throws, and the error is shown
                        ' by CmdImportaExcel_Click.
                        Atleta.Tessera = Obj
                    Case 1
                        Atleta.Cognome = Obj
                    Case 2
                        Atleta.Nome = Obj
                    Case 3
                        ' The date comes from the cell's DateTimeValue, not from Obj. Any year
                        ' before 1900, for example 1899, is replaced with today.
                        Atleta.Data = Sheet.Cells(i, x).DateTimeValue
                        If Atleta.Data.Year < 1900 Then
                            Atleta.Data = Date.Now
                        End If
                    Case 4
                        ' Val reads the leading number of the text. For example "12abc" gives 12
                        ' and "" gives 0.
                        Atleta.CalleRo = Val(Obj)
                    Case 5
                        Atleta.CodiceSocieta = Val(Obj)
                    Case 6
                        Atleta.Nazione = Obj
                    Case 7
                        Atleta.Iof = Obj
                    Case 8
                        Atleta.Sesso = Obj
                    Case 9
                        ' The text "AGO" marks the athlete as competitive, and a Boolean cell is
                        ' copied as it is. Any other value leaves Agonista at its default.
                        If Not Obj Is Nothing AndAlso Obj.ToString = "AGO" Then
                            Atleta.Agonista = True
                        ElseIf Obj.GetType = GetType(Boolean) Then
                            Atleta.Agonista = Obj
                        End If
                    Case 10
                        Atleta.Note = Obj

                End Select
            Next
            Atleta.NazioneDB = IdGriglia
            Atleta.NazioneSocieta = IdGriglia
            AtletiList(IdGriglia).Add(Atleta)
        Next

        Finally
            xls.Close()
        End Try
        xls = Nothing
        RefreshGrid()

    End Sub

    ''' <summary>
    ''' Reads table Tessere from an Access .mdb. CODNEW becomes Tessera, Nome is split into first
    ''' name and surname, PUNTI3 becomes CalleRo, Societ becomes the club and NAZIONALIT becomes the
    ''' nation.
    ''' </summary>
    Private Sub CmdImportaOrigare_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdImportaOrigare.Click
        ' The button is disabled while importing. It is enabled again on cancel, when there is no
        ' grid, on success, and in ErrHandler.
        Me.CmdImportaOrigare.Enabled = False
        Dim OP As New OpenFileDialog()
        OP.Filter = LM.T("Data Base (*.mdb)|*.mdb")
        OP.ShowReadOnly = False
        If OP.ShowDialog() <> DialogResult.OK Then
            Me.CmdImportaOrigare.Enabled = True
            Exit Sub
        End If
        If Griglia Is Nothing Then
            Me.CmdImportaOrigare.Enabled = True
            Exit Sub
        End If
        ' Answering Yes clears the current list before the database is opened.
        Dim Ris As MsgBoxResult = MsgBox(Module1.LM.T("Cancellare l'elenco degli atleti già inseriti?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Importa Elenco Excel")
        If Ris = MsgBoxResult.Yes Then
            AtletiList(IdGriglia).Clear()
        End If
        If Griglia Is Nothing Then
            Exit Sub
        End If

        ' From here on, any runtime error jumps to ErrHandler. Rows already added before the error
        ' stay in the list.
        On Error GoTo ErrHandler

        ' Fills the importer's connection-string template with the chosen .mdb path.
        Dim Con As String = String.Format(ImportOrigare.Instance.STRINGA_CONNESSIONE, OP.FileName)
        Dim Connection As New OleDb.OleDbConnection(Con)
        Connection.Open()

        Dim strFrom As String = "select * from Tessere"
        Dim cmd As New OleDb.OleDbCommand(strFrom, Connection)

        Dim reader As OleDb.OleDbDataReader = cmd.ExecuteReader()

        'Fill gli atleti
        Do While (reader.Read())
            Dim atl As New Engine.Dati.ElencoAtleta()
            atl.NazioneDB = IdGriglia
            atl.NazioneSocieta = IdGriglia
            atl.Tessera = reader("CODNEW").ToString()
            Dim strNome As String = reader("Nome").ToString()
            Dim nome As String = ""
            Dim cognome As String = ""
            ' SeparaNome fills nome and cognome through its arguments from the single Nome field.
            Engine.Utils.Instance.SeparaNome(strNome, nome, cognome)
            atl.Nome = nome
            atl.Cognome = cognome
            ' Each nullable column gets a fallback: a missing birth date becomes now, missing
            ' points 0, a missing club 0 and a missing nationality "ITA".
            If reader("DATANAS").GetType Is GetType(DBNull) Then
                atl.Data = Now
            Else
                atl.Data = reader("DATANAS")
            End If
            If reader("PUNTI3").GetType Is GetType(DBNull) Then
                atl.CalleRo = 0
            Else
                atl.CalleRo = reader("PUNTI3")
            End If
            If reader("Societ").GetType Is GetType(DBNull) Then
                atl.CodiceSocieta = 0
            Else
                atl.CodiceSocieta = reader("Societ")
            End If
            If reader("NAZIONALIT").GetType Is GetType(DBNull) Then
                atl.Nazione = "ITA"
            Else
                atl.Nazione = reader("NAZIONALIT")
            End If
            atl.NazioneDB = IdGriglia
            atl.NazioneSocieta = IdGriglia
            AtletiList(IdGriglia).Add(atl)

        Loop

        Connection.Close()

        Me.CmdImportaOrigare.Enabled = True

        RefreshGrid()
        Exit Sub

' Closes whatever was opened, shows a generic error, resets the cursor and enables the button
' again.
ErrHandler:
        If reader IsNot Nothing Then reader.Close()
        If Connection IsNot Nothing Then Connection.Close()
        MsgBox(Module1.LM.T("Errore importazione elenco atleti."), MsgBoxStyle.Critical, Module1.LM.T("Errore N°{0}", 30))
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Me.CmdImportaOrigare.Enabled = True
        Exit Sub

    End Sub

    Private Sub FrmElencoAtletiEx_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Translates the form's controls and tooltips before the grids are built.
        Call Module1.LM.Translate(Me, ToolTip1)

        CaricaGriglie()

        ' The internet import is available only when the SportIdent option is on.
        cmdInternet.Enabled = Module1.blnUseSportIdent

    End Sub

    Private Sub FrmElencoAtletiEx_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' DoEvents lets the wait form paint before the save, which may take a while. The save
        ' always runs on close, without asking.
        FrmWait.Show()
        Application.DoEvents()
        Me.Save()
        ' Autocomplete data is reset after the athlete dictionary has been rebuilt by Save.
        Engine.Managers.Elenchi.Instance.ResetAutoComplete()
        frmMain.Instance.ResetWaitForm()
    End Sub

    Private Sub cmdInternet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInternet.Click
        ImportaInternet()
    End Sub

    Private Sub ImportaInternet()
        ' Yes sets the list to be cleared and No keeps it. Cancel stops the import. Any other
        ' result keeps the earlier CancellaDati value.
        Select Case MsgBox(LM.T("Cancellare l'elenco degli atleti già inseriti?"),
                           MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question,
                           "Importa Elenco da Internet")
            Case MsgBoxResult.Yes
                CancellaDati = True
            Case MsgBoxResult.No
                CancellaDati = False
            Case MsgBoxResult.Cancel
                Exit Sub
        End Select

        FrmWait.Show()
        Application.DoEvents()

        ' The download runs asynchronously into a new temp file. TempFile and CancellaDati carry
        ' the state over to XmlDownloadFileCompletedFISO.
        Dim fic As New WebClient
        TempFile = Path.GetTempFileName()

        AddHandler fic.DownloadFileCompleted, AddressOf XmlDownloadFileCompletedFISO
        Dim url As String = "https://www.fiso.it/script/esportazioni/getCompetitorList/"
        fic.DownloadFileAsync(New Uri(url), TempFile)
    End Sub

    ''' <summary>
    ''' Runs when the download finishes. On error it hides the wait form and reports the message.
    ''' Otherwise it loads the file as a FISO-extended IOF list.
    ''' </summary>
    Private Sub XmlDownloadFileCompletedFISO(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)
        If Not (e.Error Is Nothing) Then
            frmMain.Instance.ResetWaitForm()

            MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message),
                            LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        Try
            LoadFileIOF(TempFile, CancellaDati, Impex.IofExtension.Fiso)
            frmMain.Instance.ResetWaitForm()
        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message,
                       LM.T("Errore importazione elenco atleti."),
                       ex,
                       MessageBoxButtons.OK,
                       ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Expects the text to start with yyyy?MM?dd; for example "1985-03-07" gives 7 March 1985. A
    ''' short string, non-digits or an impossible date give the current date.
    ''' </summary>
    Private Function ParseDate(node As System.Xml.XmlNode) As DateTime
        Dim data As String = node.InnerText
        Dim result As DateTime
        Try
            result = New DateTime(CInt(data.Substring(0, 4)),
                                  CInt(data.Substring(5, 2)),
                                  CInt(data.Substring(8, 2)))
        Catch ex As Exception
            result = Date.Now
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Shared by the internet and IOF 3.0 file imports. It maps each competitor to an ElencoAtleta
    ''' in the current list.
    ''' </summary>
    Private Sub LoadFileIOF(file As String, cancella As Boolean, type As Impex.IofExtension)

        If Griglia Is Nothing Then
            Exit Sub
        End If

        Dim Competitors As List(Of Impex.IofCompetitor)
        Try
            ' A parse failure is reported before any clearing, so the existing list is left
            ' untouched.
            Competitors = Impex.ImportIof30.Instance.ImportCompetitorList(file,
                                                                          type)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message,
                                   Module1.LM.T("Errore importazione elenco atleti."),
                                   ex,
                                   MessageBoxButtons.OK,
                                   ExtendedMessageBoxIcon.Error)
            Exit Sub
        End Try
        If cancella Then AtletiList(IdGriglia).Clear()

        Dim Contatore As Integer = 0
        For Each IofClub As Impex.IofCompetitor In Competitors
            Dim atl As New Engine.Dati.ElencoAtleta()
            atl.NazioneDB = IdGriglia
            atl.NazioneSocieta = IdGriglia
            atl.Tessera = IofClub.Id
            atl.Cognome = IofClub.Family
            atl.Nome = IofClub.Given
            atl.Data = IofClub.Date
            ' The SportIdent card number of the competitor goes into CalleRo.
            atl.CalleRo = IofClub.GetControlCardId(Impex.IofControlCard.Sportident)
            ' The organisation id is converted to a number, and 0 is used when conversion fails.
            atl.CodiceSocieta = Evnovo.Utils.Instance.ConvertTo(IofClub.Organisation.Id, 0)
            atl.Nazione = IofClub.Nationality
            atl.Agonista = GetAgo(IofClub, type)
            atl.Sesso = IofClub.Sex
            atl.Iof = IofClub.IofId

            Contatore += 1
            ' Gives the UI a chance to process messages every 100 competitors. For example, a list
            ' of 250 yields at the 100th and 200th.
            If Contatore Mod 100 = 0 Then
                Application.DoEvents()
            End If
            AtletiList(IdGriglia).Add(atl)

        Next

        Try
            ' Removes the download file named in TempFile. A failed delete is ignored.
            System.IO.File.Delete(TempFile)
        Catch ex As Exception
            'non serve notificare l'errore
        End Try

        RefreshGrid()

    End Sub

    ''' <summary>
    ''' Only the FISO extension carries the competitive flag. The athlete counts as competitive when
    ''' the competitor has a non-empty "AGO" class value.
    ''' </summary>
    Private Function GetAgo(IofClubElem As Impex.IofCompetitor, type As Impex.IofExtension) As Boolean
        If Not type = Impex.IofExtension.Fiso Then
            Return False
        End If
        Dim result As String = IofClubElem.GetClass("AGO")
        If Not String.IsNullOrEmpty(result) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub cmdImportaIOF30_Click(sender As System.Object, e As System.EventArgs) Handles cmdImportaIOF30.Click
        cmdImportaIOF30.Enabled = False
        Dim OP As New OpenFileDialog()
        OP.Filter = LM.T("File CompetitorList IOF 3.0 (*.xml)|*.xml")
        OP.ShowReadOnly = False
        If OP.ShowDialog() <> DialogResult.OK Then
            cmdImportaIOF30.Enabled = True
            Exit Sub
        End If
        ' The clear is only recorded here. LoadFileIOF clears the list after the file has parsed.
        Dim cancella As Boolean = False
        Dim Ris As MsgBoxResult = MsgBox(Module1.LM.T("Cancellare l'elenco degli atleti già inseriti?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Importa Elenco Excel")
        If Ris = MsgBoxResult.Yes Then
            cancella = True
        End If

        If Griglia Is Nothing Then
            cmdImportaIOF30.Enabled = True
            Exit Sub
        End If
        LoadFileIOF(OP.FileName, cancella, Impex.IofExtension.Standard)


        cmdImportaIOF30.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds a new, empty nation tab. A code already present in Griglie is rejected with a warning.
    ''' </summary>
    Private Sub cmdAggiungiLista_Click(sender As System.Object, e As System.EventArgs) Handles cmdAggiungiLista.Click
        Dim frm As New FrmSelNazione
        frm.ShowDialog()
        ' The selection dialog leaves Nazione as Nothing when no nation is chosen.
        If IsNothing(frm.Nazione) Then Exit Sub
        For Each codice In Griglie.Keys
            If codice = frm.Nazione.Codice Then
                MessageBox.Show(Module1.LM.T("Codice nazione già usato."),
                "",
                MessageBoxButtons.OK,
                MessageBoxIcon.Warning)
                Exit Sub
            End If
        Next
        AggiungiLista(frm.Nazione.Codice)
    End Sub
    ''' <summary>
    ''' Creates the grid and List for the code, then selects the new tab and makes it the current
    ''' key.
    ''' </summary>
    Private Sub AggiungiLista(nome As String)
        Dim page As New TabPage(nome)
        Dim grid As SourceGrid.DataGrid = CreaGriglia(nome)
        page.Controls.Add(grid)
        tabControlSheets.TabPages.Add(page)
        tabControlSheets.SelectedTab = page
        IdGriglia = nome
    End Sub

    Private Sub cmdEliminaLista_Click(sender As System.Object, e As System.EventArgs) Handles cmdEliminaLista.Click
        ' At least one tab must remain, so the last one cannot be deleted.
        If tabControlSheets.TabPages.Count <= 1 Then
            MessageBox.Show(Module1.LM.T("Impossibile eliminare, almeno un elenco deve essere presente."),
                            Module1.LM.T("Elimina"),
                            MessageBoxButtons.OK,
                            MessageBoxIcon.Warning)
        Else
            If MessageBox.Show(Module1.LM.T("Eliminare elenco '{0}'?", tabControlSheets.SelectedTab.Text),
                               "",
                               MessageBoxButtons.YesNo,
                               MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then

                ' Only the grid entry is removed. Because Save walks Griglie, this nation's
                ' athletes are not saved again.
                If Griglie.ContainsKey(tabControlSheets.SelectedTab.Text) Then
                    Griglie.Remove(tabControlSheets.SelectedTab.Text)
                End If
                tabControlSheets.TabPages.Remove(tabControlSheets.SelectedTab)
            End If
        End If

    End Sub

    Private Sub tabControlSheets_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tabControlSheets.SelectedIndexChanged
        Dim S As TabPage = DirectCast(tabControlSheets.SelectedTab, TabPage)
        If S IsNot Nothing Then
            ' The current key is the tab's text, which CaricaGriglie and AggiungiLista set to the
            ' nation code.
            IdGriglia = S.Text
        End If
    End Sub

    Private SocEditor As SourceGrid.Cells.Editors.ComboBox = GridEditors.Instance.CreaEditorSocieta("ITA")
    ''' <summary>
    ''' Field initializers run at construction, before Load, so these editors exist when
    ''' CaricaColonne uses them for every grid.
    ''' </summary>
    Private NazEditor As SourceGrid.Cells.Editors.ComboBox = GridEditors.Instance.CreaEditorNazioni()
    Private DateEditor As New SourceGrid.Cells.Editors.DateTimePicker()


    Private Sub FrmElencoAtleti_HelpButtonClicked(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' The help button and F1 open the same help topic.
        Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1044")
    End Sub

    Private Sub FrmElencoAtleti_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1044")
    End Sub


End Class
