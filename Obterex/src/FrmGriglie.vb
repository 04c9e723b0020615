' Lets the user edit the race's start grids before they are generated. There is one tab per path,
' and each tab holds a grid of that path's categories with start hour and minute, empty slots
' before and after, interval, entrant count, base list and first point. CaricaCategorie builds the
' grids, and the Griglie dictionary maps each path name, which is also the tab text, to its grid.
' SalvaDati copies grid values and option controls back into the DatiCategoria objects, kept in
' hidden column 0, and into the race settings. The create, cancel, schema and first-point handlers
' call SalvaDati before they close or hand data to the engine. AssegnaTempiAuto chains start times
' down each grid from the first row.
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Dati

Imports SourceGrid.Cells.Editors

Friend Class FrmGriglie

	''' <summary>
	''' Column indexes shared by loading, saving and time calculation. Column 0 holds the
	''' DatiCategoria object itself, so a row can be written back to its category whatever order the
	''' rows are in.
	''' </summary>
	Public Const COL_CATEGORIA As Int32 = 0
	Public Const COL_NOME As Int32 = 1
	Public Const COL_ORA As Int32 = 2
	Public Const COL_MIN As Int32 = 3
	Public Const COL_VACANTI As Int32 = 4
	Public Const COL_VACANTIFINE As Int32 = 5
	Public Const COL_INTERVALLO As Int32 = 6
	Public Const COL_ISCRITTI As Int32 = 7
	Public Const COL_LISTABASE As Int32 = 8
	Public Const COL_PRIMOPUNTO As Int32 = 9

	''' <summary>
	''' Keyed by path name, which is also the TabPage text, so the selected tab's text is enough to
	''' find its grid. A second path with an existing name gets no grid.
	''' </summary>
	Private Griglie As New Dictionary(Of String, SourceGrid.Grid)
	Private ImpostazioniRapide As FrmImpostazioniRapide
	''' <summary>
	''' Path start options are loaded from the race and edited through FrmPartenzaPercorsi. They are
	''' stored on the race only when SalvaDati runs.
	''' </summary>
	Private PercorsiPariDispari As Boolean = False
	Private PercorsiMinuti As Integer = 3

	''' <summary>
	''' Stays Nothing while the schema window is not open. SchemaClosed resets it, so the next click
	''' on cmdTabella creates a new window.
	''' </summary>
	Private FrmSchema As frmSchemaGriglia

	Private ReadOnly Property Gara As DatiGara
		Get
			Return MyEngine.Instance.Gara
		End Get
	End Property


	''' <summary>
	''' Writes the same value into the given column of every data row of every grid, starting at row
	''' 1 so the header row is skipped. Nothing is written back to the categories until SalvaDati
	''' runs.
	''' </summary>
	Public Sub ImpostaDati(ByVal col As Integer, ByVal val As Integer)
		For Each g As SourceGrid.Grid In Griglie.Values
			If g.RowsCount <= 1 Then Continue For
			For i As Integer = 1 To g.RowsCount - 1
				Dim c As DatiCategoria = g(i, COL_CATEGORIA).Value
				g(i, col).Value = val
			Next
		Next
	End Sub


	''' <summary>
	''' The order matters here. Existing empty slots are handled before the grids are built, and the
	''' quick-settings form is constructed only after the Griglie dictionary is filled.
	''' </summary>
	Private Sub FrmGriglie_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		LM.Translate(Me, ToolTip1)
		CheckAtleti()

		CaricaCategorie()

		ImpostazioniRapide = New FrmImpostazioniRapide(Me)

		CaricaDati()

		' The tools button appears only when VerificaVersione accepts TypeVersione.PROFESSIONAL.
		cmdTools.Visible = VerificaVersione(TypeVersione.PROFESSIONAL, ExtraFunction.None, False)

		' The split button menu offers either a recalculation of the selected tab only or a
		' recalculation of every path.
		cmdRicalcola.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Ricalcola Tempi"), AddressOf RicalcolaPercorso))
		cmdRicalcola.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Ricalcola Tempi (Tutti i percorsi)"), AddressOf RicalcolaTutti))

		cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem(LM.T("Controllo primo punto"), AddressOf ControlloPrimoPunto))



	End Sub

	Private Sub CheckAtleti()
		' Runs only when the race reports already existing empty slots. The user decides whether
		' they are deleted before grids are edited.
		If Gara.ControllaVacanti Then
			If MsgBox(LM.T("Alcuni spazi vuoti (vacanti) risultano già inseriti. Cancellare quelli già esistenti?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, LM.T("Griglie")) = MsgBoxResult.Yes Then
				Gara.CancellaVacanti()
			End If
		End If
	End Sub


	''' <summary>
	''' Builds one tab and grid per path. A category goes into the grid whose path name equals
	''' cat.Percorso under a case-sensitive String.Compare, and rows follow the enumeration order of
	''' Gara.Categorie. Each placed category is removed from lstCat, so whatever remains at the end
	''' had no matching path.
	''' </summary>
	Private Sub CaricaCategorie()
		Tabs.TabPages.Clear()
		Dim lstCat As New List(Of DatiCategoria)
		lstCat.AddRange(Gara.Categorie.Values)

		For Each p As DatiPercorso In Gara.Percorsi.Values
			If Griglie.ContainsKey(p.Nome) Then
				' A duplicate path name gets a warning and no tab. Its categories stay in lstCat
				' unless an earlier path with that name claimed them.
				MessageBox.Show(LM.T("Ci sono due percorsi con lo stesso nome: {0}.", p.Nome), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
				Continue For
			End If
			Dim tab As New TabPage(p.Nome)

			' creo la griglia
			Dim grd As New SourceGrid.Grid
            grd.Dock = DockStyle.Fill

            ' Starts with only the header row. Data rows are inserted one by one below it as
            ' matching categories are found.
            grd.Redim(1, 10)
            grd.FixedRows = 1
            grd(0, 0) = New SourceGrid.Cells.ColumnHeader("")
            grd(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Categoria"))
            grd(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Ora Part."))
            grd(0, 3) = New SourceGrid.Cells.ColumnHeader(LM.T("Minuto"))
            grd(0, 4) = New SourceGrid.Cells.ColumnHeader(LM.T("Spazi Vuoti"))
            grd(0, 5) = New SourceGrid.Cells.ColumnHeader(LM.T("Spazi Vuoti (Fine)"))
            grd(0, 6) = New SourceGrid.Cells.ColumnHeader(LM.T("Intervallo"))
            grd(0, 7) = New SourceGrid.Cells.ColumnHeader(LM.T("Iscritti"))
            grd(0, 8) = New SourceGrid.Cells.ColumnHeader(LM.T("Lista base"))
            grd(0, 9) = New SourceGrid.Cells.ColumnHeader(LM.T("1° Punto"))


            grd.Columns(0).Width = 50
            grd.Columns(0).Visible = False
            grd.Columns(1).Width = 100
            grd.Columns(2).Width = 60
            grd.Columns(3).Width = 60
            grd.Columns(4).Width = 70
            grd.Columns(5).Width = 100
            grd.Columns(6).Width = 70
            grd.Columns(7).Width = 60
            grd.Columns(8).Width = 100
            grd.Columns(9).Width = 60

            ' inizializzo gli edit 
            Dim EditNum0 As NumericUpDown = New NumericUpDown(GetType(Integer), 23, 0, 1)
            Dim EditNum1 As NumericUpDown = New NumericUpDown(GetType(Integer), 59, 0, 1)
            Dim EditNum2 As NumericUpDown = New NumericUpDown(GetType(Integer), 100, 0, 1)
            Dim EditNum3 As NumericUpDown = New NumericUpDown(GetType(Integer), 100, 0, 1)
            Dim EditNum4 As NumericUpDown = New NumericUpDown(GetType(Integer), 10, 0, 1)
            ' The entrant count and the name columns get editors with editing disabled, so these
            ' columns are display-only.
            Dim EditNum6 As NumericUpDown = New NumericUpDown(GetType(Integer), 10000, 0, 1)
            Dim EditText1 As TextBox = New TextBox(GetType(Integer))
            Dim EditText11 As TextBox = New TextBox(GetType(Integer)) ' campo solo testo
            EditText11.EnableEdit = False
            EditText1.EnableEdit = False
			EditNum6.EnableEdit = False

            ' The base-list dropdown starts with an empty entry, as GetListeBase shows, so a
            ' category can have no base list. DropDownList prevents free text.
            Dim EditCategorie As ComboBox = New ComboBox(GetType(String), GetListeBase, False)
            EditCategorie.Control.DropDownStyle = ComboBoxStyle.DropDownList

            Dim r As Int32 = 1
            For Each cat As DatiCategoria In Gara.Categorie.Values
                If String.Compare(cat.Percorso, p.Nome) = 0 Then
                    grd.Rows.Insert(r)
                    grd(r, 0) = New SourceGrid.Cells.Cell(cat, GetType(String))
                    grd(r, 1) = New SourceGrid.Cells.Cell(cat.Nome, EditText1)
                    grd(r, 2) = New SourceGrid.Cells.Cell(cat.Ora, EditNum0)
                    grd(r, 3) = New SourceGrid.Cells.Cell(cat.Min, EditNum1)
                    grd(r, 4) = New SourceGrid.Cells.Cell(cat.Vacanti, EditNum2)
                    grd(r, 5) = New SourceGrid.Cells.Cell(cat.VacantiFine, EditNum3)
                    grd(r, 6) = New SourceGrid.Cells.Cell(cat.Intervallo, EditNum4)

                    ' salvo atleti iscritti
                    cat.AtletiIscritti = Gara.GetAtletiIscritti(cat)
					grd(r, 7) = New SourceGrid.Cells.Cell(cat.AtletiIscritti, EditNum6)

                    grd(r, 8) = New SourceGrid.Cells.Cell(cat.ListaBase, EditCategorie)

                    Dim per As DatiPercorso = Gara.GetPercorso(cat)
                    ' The first-point cell is created only when the category's path has at least
                    ' one point. Otherwise column 9 stays empty for that row.
                    If per IsNot Nothing AndAlso per.NumeroPunti > 0 Then
                        grd(r, 9) = New SourceGrid.Cells.Cell(per.SequenzaPunti(0), EditText11)
                    End If


                    r += 1
                    lstCat.Remove(cat)
                End If
            Next

            ' aggiungo la griglia al TabPage
            tab.Controls.Add(grd)

            ' aggiungo il tabPage ai Tabs
            Tabs.TabPages.Add(tab)

            Griglie(p.Nome) = grd

        Next

        ' Lists the name of every category that no path claimed, one per line, in a single
        ' warning.
        If lstCat.Count > 0 Then
            Dim s As String = LM.T("Le seguenti categorie non hanno associato un percorso valido:") & vbCrLf
            For Each c In lstCat
                s &= c.Nome & vbCrLf
            Next
            ' categorie senza percorso associato
            MessageBox.Show(s, LM.T("Attenzione"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If


    End Sub

    ' carica dati da oggetto DatiGara
    Private Sub CaricaDati()

        ' carico dati
        chkAggiungiSpaziLiberi.Checked = Gara.GriglieAggiungiVacantiAuto
		chkIntervallo30sec.Checked = Gara.Griglie30Sec

		' These two values live in fields rather than controls, because FrmPartenzaPercorsi edits
		' them.
		PercorsiPariDispari = Gara.GrigliePercorsiPariDispari
		PercorsiMinuti = Gara.GrigliePercorsiMinuti
		chkListaBaseOrdineInverso.Checked = Gara.GriglieListaBaseOrdineinverso

		' separazione atleti
		ChkSeparaAtleti.Checked = Gara.GriglieSeparaAtletiSoc
		UDNonSeparare.Value = Gara.GriglieNonSeparare

	End Sub

    ' salva dati
    Private Sub SalvaDati()

        ' salvo dati
        For Each g As SourceGrid.Grid In Griglie.Values
            ' A grid with only the header row has no categories to save.
            If g.RowsCount <= 1 Then Continue For
            For i As Integer = 1 To g.RowsCount - 1
                ' The category object comes from hidden column 0, so manual reordering of rows
                ' does not mix up categories.
                Dim c As DatiCategoria = g(i, COL_CATEGORIA).Value
                c.Ora = g(i, COL_ORA).Value
                c.Min = g(i, COL_MIN).Value
                c.Vacanti = g(i, COL_VACANTI).Value
                c.VacantiFine = g(i, COL_VACANTIFINE).Value
                c.Intervallo = g(i, COL_INTERVALLO).Value
				c.ListaBase = g(i, COL_LISTABASE).Value

				' The displayed entrant count is stored under a MyData key rather than a category
				' property.
				c.MyData("Griglie.Iscritti") = g(i, COL_ISCRITTI).Value

			Next
        Next

        Gara.GriglieAggiungiVacantiAuto = chkAggiungiSpaziLiberi.Checked
		Gara.Griglie30Sec = chkIntervallo30sec.Checked
		Gara.GrigliePercorsiPariDispari = PercorsiPariDispari
		Gara.GrigliePercorsiMinuti = PercorsiMinuti
        ' The base-list option is always set to True here, whatever the user chose.
        Gara.GriglieUsaListaBase = True
		Gara.GriglieListaBaseOrdineinverso = chkListaBaseOrdineInverso.Checked

		' separazione atleti
		Gara.GriglieSeparaAtletiSoc = ChkSeparaAtleti.Checked
		Gara.GriglieNonSeparare = UDNonSeparare.Value

	End Sub

	''' <summary>
	''' Runs the per-path calculation for every grid key in turn, which means every path that
	''' received a tab.
	''' </summary>
	Private Sub AssegnaTempiAuto()

		' assegno automaticamente un orario alle categorie di tutti i percorsi
		For Each p As String In Griglie.Keys
			AssegnaTempiAuto(p)
		Next

	End Sub


	''' <summary>
	''' Chains start times down one grid. Row 1 keeps the time the user entered, and each later row
	''' starts when the previous row ends. The end is computed as start minute + (empty slots + end
	''' slots + entrants) × interval, rounded up to a whole minute. For example, a row 1 at 8:00
	''' with 2 + 1 + 10 = 13 starts and interval 1 ends at minute 13, so row 2 starts at 8:13. The
	''' path's MinPartenza is replaced as soon as row 1 is read.
	''' </summary>
	Private Sub AssegnaTempiAuto(ByVal nomePercorso As String)
		Dim g As SourceGrid.Grid = Griglie(nomePercorso)
		If g Is Nothing Then Exit Sub

		If g.RowsCount <= 1 Then Exit Sub

		Dim per As DatiPercorso = Gara.GetPercorso(nomePercorso)
		If per Is Nothing Then Exit Sub

		Dim h As Integer = 0
		Dim m As Integer = per.MinPartenza

		For i As Integer = 1 To g.RowsCount - 1
			' 1° riga impostata da utente
			' le successive in base al tempo di sfasamento
			If i = 1 Then
				h = g(i, COL_ORA).Value  ' 2 = colonna dell'ora della gara
				m = g(i, COL_MIN).Value  ' 3 = colonna del minuto della gara
			Else
				g(i, COL_ORA).Value = h
				g(i, COL_MIN).Value = m
			End If

			Dim interv As Double = g(i, COL_INTERVALLO).Value

			' In 30-second mode the row's interval column is ignored. For example, 13 starts × 0.5
			' = 6.5 minutes, which rounds up to 7.
			If chkIntervallo30sec.Checked Then
				' imposto il default se scelgo 30 secondi
				interv = 0.5
			End If

			Dim n As Integer = g(i, COL_VACANTI).Value + g(i, COL_VACANTIFINE).Value + g(i, COL_ISCRITTI).Value

			Dim fine As Double = m + (n * interv)

			' arrotondo per eccesso a numero intero
			m = CInt(Math.Ceiling(fine))

			' integero ore/minuti
			While m > 59
				h += 1
				m -= 60
			End While

		Next

	End Sub


	''' <summary>
	''' Edits are always saved first. If frmMain.CreaVacantiGriglia returns False, the form closes
	''' without creating grids.
	''' </summary>
	Private Sub CmdCrea_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click

		SalvaDati()

        If Not My.Forms.frmMain.CreaVacantiGriglia Then
            Close()
            Exit Sub
        End If


        ' Any errors returned by grid creation are shown in a modal log before the file is marked
        ' modified and the state backup is taken.
        Dim l As List(Of DatiErrore) = Gara.CreaGriglie()
        If l.Count > 0 Then
            Dim f As New FrmLog(l)
            f.ShowDialog()
        End If

        ' salva il file automaticamente
        frmMain.Instance.ModificaFile()

        frmMain.Instance.SalvaBackupStato(TypeStatoGara.Griglie)

        Close()

    End Sub

	''' <summary>
	''' Edits are still written back to the race data. Only grid creation is skipped.
	''' </summary>
	Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
		SalvaDati()
		Close()
	End Sub

	Private Sub cmdAutomatico_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutomatico.Click
		AssegnaTempiAuto()
    End Sub

    ''' <summary>
    ''' Saves first so the schema reflects the current grid values. The first click opens the window
    ''' and relabels the button, and later clicks refresh the open window through Carica.
    ''' </summary>
    Private Sub cmdTabella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTabella.Click
        SalvaDati()
        If FrmSchema Is Nothing Then
            FrmSchema = New frmSchemaGriglia
            FrmSchema.TopMost = True
            AddHandler FrmSchema.FormClosed, AddressOf SchemaClosed
            cmdTabella.Text = LM.T("Aggiorna Schema")
            cmdSplit.Visible = True
        Else
            FrmSchema.Carica()
        End If
        FrmSchema.Show()
    End Sub

    ''' <summary>
    ''' Restores the button state so the next click creates a new schema window. It also hides the
    ''' split button, which only makes sense while the schema is open.
    ''' </summary>
    Private Sub SchemaClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        FrmSchema = Nothing
        cmdTabella.Text = LM.T("Visualizza Schema")
        cmdSplit.Visible = False
    End Sub

    ''' <summary>
    ''' Shows a worked explanation of the stagger time as a message box.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim s As New System.Text.StringBuilder

        s.AppendLine(LM.T("Esempio:"))
        s.AppendLine("")
        s.AppendLine(LM.T("Ho 4 categorie: A, B, C, D"))
        s.AppendLine("")
        s.AppendLine(LM.T("- se imposto il tempo di sfasamento a 1 il tempo di partenza delle categorie sarà per tutti 00:00;"))
        s.AppendLine(LM.T("- se imposto il tempo di sfasamento a 2 avrò che le categorie A-C partono da 00:00, e le B-D da 00:01;"))
        s.AppendLine(LM.T("- se imposto il tempo di sfasamento a 3 avrò che le categorie A-D partono da 00:00, la B parte da 00:01, la C da 00:02;"))
        s.AppendLine(LM.T("- se imposto il tempo di sfasamento a 4 avrò che la categoria A parte da 00:00, la B parte da 00:01, la C da 00:02, la D da 00:03, ecc..."))
        s.AppendLine("")
        s.AppendLine(LM.T("Impostando questo numero in modo proporzionale rispetto all'intervallo atleti otteniamo un riempimento della griglia omogeneo."))
        s.AppendLine("")
        s.AppendLine(LM.T("Dividento il numero di percorsi per questo intervallo otteniamo il numero di atleti massimo che parte per ogni lancio."))
        MessageBox.Show(s.ToString, LM.T("Tempo Sfasamento"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The dialog starts from the current path options. Only OK stores the new values and
    ''' recalculates every path.
    ''' </summary>
    Private Sub cmdOrdinePercorsi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOrdinePercorsi.Click
        Dim f As New FrmPartenzaPercorsi(PercorsiPariDispari, PercorsiMinuti)
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            PercorsiPariDispari = f.PariDispari
            PercorsiMinuti = f.Minuti
            AssegnaTempiAuto()
        End If
    End Sub

    ''' <summary>
    ''' The leading empty string lets a category have no base list.
    ''' </summary>
    Private Function GetListeBase() As List(Of String)
        Dim l As New List(Of String)
        l.Add("")
        For Each elencoNome As String In Elenchi.Instance.ListeBase.Keys
            l.Add(elencoNome)
        Next
        Return l
    End Function

    Private Sub cmdImpostazioniRapide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImpostazioniRapide.Click
        ImpostazioniRapide.Show()
    End Sub

    ''' <summary>
    ''' Hides the interval column while 30-second mode is on, because AssegnaTempiAuto then ignores
    ''' that column.
    ''' </summary>
    Private Sub chkIntervallo30sec_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIntervallo30sec.CheckedChanged
        If Griglie Is Nothing Then Exit Sub
        For Each g As SourceGrid.Grid In Griglie.Values
            g.Columns(6).Visible = Not chkIntervallo30sec.Checked
        Next
    End Sub

    ''' <summary>
    ''' Row 1 is the first data row, so a row below it is needed to move anything up. The start time
    ''' of row 1 is saved and restored after the move, so the new first category inherits the user's
    ''' start, and then the selected path is recalculated.
    ''' </summary>
    Private Sub cmdCategoriaSu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCategoriaSu.Click
        Dim g As SourceGrid.Grid = GetSelectedGrid()
        If g Is Nothing Then Exit Sub

        Dim r As Integer = GetSelectedRow(g)

        If r < 2 Then Exit Sub

        ' codice per spostare la riga selezionata su
        Dim oraInizio As Object = g(1, COL_ORA).Value
        Dim minInizio As Object = g(1, COL_MIN).Value
        g.Selection.SelectRow(r, False)
        g.Rows.Move(r, r - 1)
        g(1, COL_ORA).Value = oraInizio
        g(1, COL_MIN).Value = minInizio
        g.Selection.SelectRow(r - 1, True)
        AssegnaTempiAuto(Tabs.SelectedTab.Text)
    End Sub

    ''' <summary>
    ''' The last data row cannot move down. As when moving up, row 1's start time stays with the
    ''' position, not with the category.
    ''' </summary>
    Private Sub cmdCategoriaGiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCategoriaGiu.Click
        Dim g As SourceGrid.Grid = GetSelectedGrid()
        If g Is Nothing Then Exit Sub

        Dim r As Integer = GetSelectedRow(g)
        If r < 0 Then
            Exit Sub
        ElseIf r >= g.RowsCount - 1 Then
            Exit Sub
        End If

        ' codice per spostare la riga selezionata giù
        Dim oraInizio As Object = g(1, COL_ORA).Value
        Dim minInizio As Object = g(1, COL_MIN).Value
        g.Selection.SelectRow(r, False)
        g.Rows.Move(r, r + 1)
        g(1, COL_ORA).Value = oraInizio
        g(1, COL_MIN).Value = minInizio
        g.Selection.SelectRow(r + 1, True)
        AssegnaTempiAuto(Tabs.SelectedTab.Text)
    End Sub

    ''' <summary>
    ''' Returns Nothing when no tab is selected or the tab text is not a key in Griglie.
    ''' </summary>
    Private Function GetSelectedGrid() As SourceGrid.Grid
        If Tabs.SelectedTab Is Nothing Then Return Nothing
        If Not Griglie.ContainsKey(Tabs.SelectedTab.Text) Then Return Nothing
        Return Griglie(Tabs.SelectedTab.Text)
    End Function


    ''' <summary>
    ''' Returns the first selected row index, or -1 when nothing is selected.
    ''' </summary>
    Private Function GetSelectedRow(ByVal grid As SourceGrid.Grid) As Integer
        Dim r As Integer()
        r = grid.Selection.GetSelectionRegion.GetRowsIndex
        If r Is Nothing OrElse r.Length = 0 Then
            Return -1
        End If
        Return r(0)
    End Function

    ''' <summary>
    ''' The quick-settings form has EnableClose set before it is closed along with this form. An
    ''' open schema window is closed as well.
    ''' </summary>
    Private Sub FrmGriglie_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ImpostazioniRapide.EnableClose = True
        ImpostazioniRapide.Close()
        If FrmSchema IsNot Nothing Then
            FrmSchema.Close()
        End If
    End Sub

    ''' <summary>
    ''' The do-not-separate count and the automatic empty-slot option are enabled only while club
    ''' separation is on.
    ''' </summary>
    Private Sub ChkSeparaAtleti_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkSeparaAtleti.CheckedChanged
        Me.lblNonSeparare.Enabled = ChkSeparaAtleti.Checked
        Me.UDNonSeparare.Enabled = ChkSeparaAtleti.Checked
        Me.chkAggiungiSpaziLiberi.Enabled = ChkSeparaAtleti.Checked
        If Not ChkSeparaAtleti.Checked Then
            Me.chkAggiungiSpaziLiberi.Enabled = False
        End If
    End Sub


    ' richiede help pagina HTML
    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' Opens the help file from FileGuida at topic "1042".
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1042")
    End Sub

    ''' <summary>
    ''' Tiles the two windows across the primary screen's working area. With a working height of
    ''' 1000, this form takes the top 500 pixels and the schema starts at 500 with a height of 450.
    ''' </summary>
    Private Sub cmdSplit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSplit.Click
        If FrmSchema Is Nothing Then Exit Sub

        Me.WindowState = FormWindowState.Normal
        Me.Left = 0
        Me.Top = 0
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.5
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width

        FrmSchema.WindowState = FormWindowState.Normal
        FrmSchema.Left = 0
        FrmSchema.Top = Screen.PrimaryScreen.WorkingArea.Height * 0.5
        FrmSchema.Width = Screen.PrimaryScreen.WorkingArea.Width
        FrmSchema.Height = Screen.PrimaryScreen.WorkingArea.Height * 0.45

    End Sub

    Private Sub RicalcolaTutti(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AssegnaTempiAuto()
    End Sub

    ''' <summary>
    ''' Uses the selected tab's text as the path name for the single-path recalculation.
    ''' </summary>
    Private Sub RicalcolaPercorso(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AssegnaTempiAuto(Tabs.SelectedTab.Text)
    End Sub

    ''' <summary>
    ''' Saves first so the check runs on the values currently in the grids. Any errors open in the
    ''' log. Otherwise a confirmation is shown.
    ''' </summary>
    Private Sub ControlloPrimoPunto(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SalvaDati()
        Dim l As List(Of DatiErrore) = Gara.VerificaPrimoPuntoGriglia
        If l.Count > 0 Then
            Dim f As New FrmLog(l)
            f.ShowDialog()
        Else
            MessageBox.Show(LM.T("Controllo Primo Punto OK"), LM.T("Primo Punto"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
