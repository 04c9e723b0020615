' Builds one tab and one editable grid per course of the current race, each grid listing the
' categories whose course matches that name with start hour, minute, empty slots before and after,
' interval, entrant count and base list. CaricaCategorie fills the grids on load and stores them
' in a dictionary keyed by course name, and every later method walks that dictionary. Edits reach
' the category objects only when OK runs SalvaDati; otherwise they stay in the grids.
' AssegnaTempiAuto chains start times down a grid, and the up and down buttons reorder rows and
' then rechain the selected tab. A quick-settings form created on load pushes whole columns back
' in through ImpostaDati.
Imports SourceGrid
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Controllers
Imports SourceGrid.Selection
Imports SourceGrid.Conditions
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Dati

Friend Class FrmImpostazioniGriglie

    ''' <summary>
    ''' Column indices used when building cells, saving and chaining times; they must match the
    ''' header order in CaricaCategorie. Column 0 holds the category object itself and is hidden.
    ''' </summary>
    Private Const COL_CATEGORIA As Integer = 0
    Private Const COL_NOME As Integer = 1
    Private Const COL_ORA As Integer = 2
    Private Const COL_MIN As Integer = 3
    Private Const COL_VACANTI As Integer = 4
    Private Const COL_VACANTIFINE As Integer = 5
    Private Const COL_INTERVALLO As Integer = 6
    Private Const COL_ISCRITTI As Integer = 7
    Private Const COL_LISTABASE As Integer = 8

    ''' <summary>
    ''' The key is the course name, which is also the tab text, so GetSelectedGrid and the move
    ''' buttons find a grid from the selected tab. CaricaCategorie skips a repeated name, which
    ''' keeps the keys unique.
    ''' </summary>
    Private Griglie As New Dictionary(Of String, Grid)
    ''' <summary>
    ''' Set once in the constructor. Load reads them for column visibility, and Usa30Secondi makes
    ''' the time chaining use half a minute per slot in place of each row's interval.
    ''' </summary>
    Private VisualizzaTempo, VisualizzaVacanti, VisualizzaIntervallo, VisualizzaIscritti, VisualizzaListaBase, Usa30Secondi As Boolean
    Private ImpostazioniRapide As FrmImpostazioniRapide

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Must finish before Load because the stored flags decide which columns show there. The
    ''' quick-settings button appears only when empty slots or interval can be edited, and the
    ''' auto-time button only when the time columns show.
    ''' </summary>
    Public Sub New(tempo As Boolean, vacanti As Boolean, intervallo As Boolean, iscritti As Boolean, listabase As Boolean, ordine As Boolean,
                   usa30sec As Boolean, width As Integer)
        MyBase.New()
        InitializeComponent()
        Me.Width = width

        VisualizzaTempo = tempo
        VisualizzaVacanti = vacanti
        VisualizzaIntervallo = intervallo
        VisualizzaIscritti = iscritti
        VisualizzaListaBase = listabase
        Usa30Secondi = usa30sec

        cmdCategoriaGiu.Visible = ordine
        cmdCategoriaSu.Visible = ordine

        cmdImpostazioniRapide.Visible = VisualizzaVacanti Or VisualizzaIntervallo
        cmdAuto.Visible = VisualizzaTempo
    End Sub

    ''' <summary>
    ''' Writes val into column col of each data row of every grid, starting at row 1 because row 0
    ''' is the header. The categories are not changed until OK saves.
    ''' </summary>
    Public Sub ImpostaDati(col As Integer, val As Integer)
        For Each g As Grid In Griglie.Values
            If g.RowsCount <= 1 Then Continue For
            For i As Integer = 1 To g.RowsCount - 1
                Dim dcg As DatiCategoria = g(i, COL_CATEGORIA).Value
                g(i, col).Value = val
            Next
        Next
    End Sub

    ''' <summary>
    ''' The form's own controls are translated here; the grid headers get their own LM.T text as
    ''' they are built.
    ''' </summary>
    Private Sub FrmImpostazioniGriglie_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Module1.LM.Translate(Me, ToolTip1)
        CaricaCategorie()
        ' Created after the grids exist because it writes into them through ImpostaDati.
        ImpostazioniRapide = New FrmImpostazioniRapide(Me, VisualizzaVacanti, VisualizzaIntervallo)
    End Sub

    Private Sub CaricaCategorie()
        Tabs.TabPages.Clear()
        ' Begins with every category and loses each one that is placed in a grid. Whatever is left
        ' at the end matches no course name and is listed in a warning.
        Dim lCategorie As New List(Of DatiCategoria)
        lCategorie.AddRange(Gara.Categorie.Values)

        For Each dp As DatiPercorso In Gara.Percorsi.Values
            ' A second course with a name already used gets no tab. Its categories are already in
            ' the first grid with that name, because rows are matched by name.
            If Griglie.ContainsKey(dp.Nome) Then
                MessageBox.Show(LM.T("Ci sono due percorsi con lo stesso nome: {0}.", dp.Nome), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Continue For
            End If
            Dim tp As New TabPage(dp.Nome)
            Dim grd As New Grid
            grd.Dock = DockStyle.Fill

            ' One fixed header row and nine columns; one row per category is then inserted below
            ' it.
            grd.Redim(1, 9)
            grd.FixedRows = 1

            grd(0, 0) = New ColumnHeader("")
            grd(0, 1) = New ColumnHeader(LM.T("Categoria"))
            grd(0, 2) = New ColumnHeader(LM.T("Ora Part."))
            grd(0, 3) = New ColumnHeader(LM.T("Minuto"))
            grd(0, 4) = New ColumnHeader(LM.T("Spazi Vuoti"))
            grd(0, 5) = New ColumnHeader(LM.T("Spazi Vuoti (Fine)"))
            grd(0, 6) = New ColumnHeader(LM.T("Intervallo"))
            grd(0, 7) = New ColumnHeader(LM.T("Iscritti"))
            grd(0, 8) = New ColumnHeader(LM.T("Lista base"))

            grd.Columns(0).Width = 50
            grd.Columns(0).Visible = False
            grd.Columns(1).Width = 100
            grd.Columns(2).Width = 60
            grd.Columns(2).Visible = VisualizzaTempo
            grd.Columns(3).Width = 60
            grd.Columns(3).Visible = VisualizzaTempo
            grd.Columns(4).Width = 70
            grd.Columns(4).Visible = VisualizzaVacanti
            grd.Columns(5).Width = 100
            grd.Columns(5).Visible = VisualizzaVacanti
            grd.Columns(6).Width = 70
            grd.Columns(6).Visible = VisualizzaIntervallo
            grd.Columns(7).Width = 60
            grd.Columns(7).Visible = VisualizzaIscritti
            grd.Columns(8).Width = 100
            grd.Columns(8).Visible = VisualizzaListaBase

            ' The editors bound the values to 0–23 for the hour, 0–59 for the minute, 0–100 for
            ' each empty-slot count, 0–10 for the interval and 0–10000 for entrants.
            Dim edHour As New Editors.NumericUpDown(GetType(Integer), 23, 0, 1)
            Dim edMinute As New Editors.NumericUpDown(GetType(Integer), 59, 0, 1)
            Dim edEmpty As New Editors.NumericUpDown(GetType(Integer), 100, 0, 1)
            Dim edEmpty2 As New Editors.NumericUpDown(GetType(Integer), 100, 0, 1)
            Dim edInterval As New Editors.NumericUpDown(GetType(Integer), 10, 0, 1)
            Dim edAtleti As New Editors.NumericUpDown(GetType(Integer), 10000, 0, 1)
            Dim edNome As New Editors.TextBox(GetType(Integer))
            ' The choices are an empty entry followed by the base-list keys. DropDownList style
            ' allows only listed values.
            Dim edListe As New Editors.ComboBox(GetType(String), GetListeBase, False)
            DirectCast(edListe.Control, System.Windows.Forms.ComboBox).DropDownStyle = ComboBoxStyle.DropDownList

            ' Name and entrant cells are read-only; the entrant count is computed, not typed.
            edNome.EnableEdit = False
            edAtleti.EnableEdit = False

            Dim row As Integer = 1
            For Each dc As DatiCategoria In Gara.Categorie.Values
                ' String.Compare is case-sensitive here, so a category joins a course only on an
                ' exact name match. Rows follow the enumeration order of Gara.Categorie.
                If String.Compare(dc.Percorso, dp.Nome) <> 0 Then Continue For

                grd.Rows.Insert(row)
                grd(row, COL_CATEGORIA) = New SourceGrid.Cells.Cell(dc, GetType(String))
                grd(row, COL_NOME) = New SourceGrid.Cells.Cell(dc.Nome, edNome)
                grd(row, COL_ORA) = New SourceGrid.Cells.Cell(dc.Ora, edHour)
                grd(row, COL_MIN) = New SourceGrid.Cells.Cell(dc.Min, edMinute)
                grd(row, COL_VACANTI) = New SourceGrid.Cells.Cell(dc.Vacanti, edEmpty)
                grd(row, COL_VACANTIFINE) = New SourceGrid.Cells.Cell(dc.VacantiFine, edEmpty2)
                grd(row, COL_INTERVALLO) = New SourceGrid.Cells.Cell(dc.Intervallo, edInterval)
                ' The entrant count is refreshed on the category object during loading. It then
                ' feeds the slot count used when times are chained.
                dc.AtletiIscritti = Gara.GetAtletiIscritti(dc)
                grd(row, COL_ISCRITTI) = New SourceGrid.Cells.Cell(dc.AtletiIscritti, edAtleti)
                grd(row, COL_LISTABASE) = New SourceGrid.Cells.Cell(dc.ListaBase, edListe)
                row += 1
                lCategorie.Remove(dc)
            Next

            tp.Controls.Add(grd)
            Tabs.TabPages.Add(tp)
            Griglie(dp.Nome) = grd
        Next

        If lCategorie.Count > 0 Then
            Dim stemp As String = LM.T("Le seguenti categorie non hanno associato un percorso valido:") & vbCrLf
            For Each dc As DatiCategoria In lCategorie
                stemp &= dc.Nome & vbCrLf
            Next
            MessageBox.Show(stemp, LM.T("Attenzione"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Copies the edited values back to the category held in hidden column 0 of each row. Name and
    ''' entrant count are not written back, and neither is row order.
    ''' </summary>
    Private Sub SalvaDati()
        For Each g As Grid In Griglie.Values
            If g.RowsCount <= 1 Then Continue For
            For i As Integer = 1 To g.RowsCount - 1
                Dim dcg As DatiCategoria = g(i, COL_CATEGORIA).Value
                dcg.Ora = g(i, COL_ORA).Value
                dcg.Min = g(i, COL_MIN).Value
                dcg.Vacanti = g(i, COL_VACANTI).Value
                dcg.VacantiFine = g(i, COL_VACANTIFINE).Value
                dcg.Intervallo = g(i, COL_INTERVALLO).Value
                dcg.ListaBase = g(i, COL_LISTABASE).Value
            Next
        Next
    End Sub

    ''' <summary>
    ''' Each grid starts at hour 0, with its minute equal to its position among the grids that have
    ''' data rows. Each row adds interval × slots. For example, interval 2 with 1 empty slot before,
    ''' 0 after and 5 entrants gives 7 slots, so the next row starts 14 minutes later.
    ''' </summary>
    Private Sub CalcolaTempiAuto()
        Dim indiceGrid As Integer = 0
        For Each g As Grid In Griglie.Values
            If g.RowsCount <= 1 Then Continue For
            Dim ora As Integer = 0
            Dim minuti As Integer = indiceGrid
            For i As Integer = 1 To g.RowsCount - 1
                g(i, COL_ORA).Value = ora
                g(i, COL_MIN).Value = minuti
                Dim intervallo As Integer = g(i, COL_INTERVALLO).Value
                Dim numerocorsie As Integer = g(i, COL_VACANTI).Value + g(i, COL_VACANTIFINE).Value + g(i, COL_ISCRITTI).Value + 1
                minuti += (intervallo * numerocorsie)
                While minuti > 59
                    minuti -= 60
                    ora += 1
                End While
            Next
            indiceGrid += 1
        Next
    End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        SalvaDati()
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    ''' <summary>
    ''' The leading empty string lets a category have no base list.
    ''' </summary>
    Private Function GetListeBase() As List(Of String)
        Dim l As New List(Of String)
        l.Add("")
        For Each lb As String In Elenchi.Instance.ListeBase.Keys
            l.Add(lb)
        Next
        Return l
    End Function

    Private Sub AssegnaTempiAuto()
        For Each key As String In Griglie.Keys
            AssegnaTempiAuto(key)
        Next
    End Sub

    ''' <summary>
    ''' Start times on one course run on from the first row. Row 1 keeps the hour and minute typed
    ''' in it and seeds the chain; every later row is overwritten. Moving a category keeps the
    ''' time in row 1.
    ''' </summary>
    Private Sub AssegnaTempiAuto(nomePercorso As String)
        Dim g As Grid = Griglie(nomePercorso)
        If g Is Nothing Then Return
        If g.RowsCount <= 1 Then Return

        Dim dp As DatiPercorso = Gara.GetPercorso(nomePercorso)
        If dp Is Nothing Then Return

        Dim ora As Integer = 0
        Dim minuti As Integer = dp.MinPartenza
        For i As Integer = 1 To g.RowsCount - 1
            If i = 1 Then
                ora = g(i, COL_ORA).Value
                minuti = g(i, COL_MIN).Value
            Else
                g(i, COL_ORA).Value = ora
                g(i, COL_MIN).Value = minuti
            End If

            ' With Usa30Secondi, a row with 2 empty slots before, 1 after and 6 entrants has 10
            ' slots and adds 5 minutes.
            Dim intervallo As Double = g(i, COL_INTERVALLO).Value
            If Usa30Secondi Then
                intervallo = 0.5
            End If
            ' The +1 gives each category one slot beyond its empty slots and entrants.
            Dim numerocorsie As Integer = g(i, COL_VACANTI).Value + g(i, COL_VACANTIFINE).Value + g(i, COL_ISCRITTI).Value + 1
            ' Partial minutes round up. Starting at minute 58 with 0.5 × 7 = 3.5, the sum 61.5
            ' becomes 62, and the loop below turns that into the next hour, minute 2.
            minuti = CInt(Math.Ceiling(minuti + intervallo * numerocorsie))
            While minuti > 59
                minuti -= 60
                ora += 1
            End While
        Next
    End Sub

    Private Sub cmdCategoriaSu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCategoriaSu.Click
        Dim g As Grid = GetSelectedGrid()
        If g Is Nothing Then Return
        Dim rowIndex As Integer = GetSelectedRow(g)
        ' Row 1 is the first data row and cannot move up; -1, meaning no selection, is also
        ' rejected here.
        If rowIndex < 2 Then Return
        ' Row 1's time is saved and put back after the move, so the category that becomes first
        ' inherits the course start time. AssegnaTempiAuto then rebuilds the rest of the chain
        ' from it.
        Dim oraInizio As Object = g(1, COL_ORA).Value
        Dim minInizio As Object = g(1, COL_MIN).Value
        ' The row is deselected before the move and the new index is selected after it, so the
        ' highlight follows the moved category.
        g.Selection.SelectRow(rowIndex, False)
        g.Rows.Move(rowIndex, rowIndex - 1)
        g(1, COL_ORA).Value = oraInizio
        g(1, COL_MIN).Value = minInizio
        g.Selection.SelectRow(rowIndex - 1, True)
        AssegnaTempiAuto(Tabs.SelectedTab.Text)
    End Sub

    Private Sub cmdCategoriaGiu_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCategoriaGiu.Click
        Dim g As Grid = GetSelectedGrid()
        If g Is Nothing Then Return
        Dim rowIndex As Integer = GetSelectedRow(g)
        If rowIndex < 0 Then Return
        ' The last row cannot move down.
        If rowIndex >= (g.RowsCount - 1) Then Return
        Dim oraInizio As Object = g(1, COL_ORA).Value
        Dim minInizio As Object = g(1, COL_MIN).Value
        g.Selection.SelectRow(rowIndex, False)
        g.Rows.Move(rowIndex, rowIndex + 1)
        g(1, COL_ORA).Value = oraInizio
        g(1, COL_MIN).Value = minInizio
        g.Selection.SelectRow(rowIndex + 1, True)
        AssegnaTempiAuto(Tabs.SelectedTab.Text)
    End Sub

    Private Function GetSelectedGrid() As Grid
        If Tabs.SelectedTab Is Nothing Then Return Nothing
        If Not Griglie.ContainsKey(Tabs.SelectedTab.Text) Then Return Nothing
        Return Griglie(Tabs.SelectedTab.Text)
    End Function

    Private Function GetSelectedRow(griglia As Grid) As Integer
        ' Takes the first selected row; -1 tells the move buttons that nothing is selected.
        Dim selezione As Integer() = griglia.Selection.GetSelectionRegion.GetRowsIndex()
        If selezione Is Nothing OrElse selezione.Length <= 0 Then Return -1
        Return selezione(0)
    End Function

    Private Sub cmdImpostazioniRapide_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImpostazioniRapide.Click
        ImpostazioniRapide.Show()
    End Sub

    Private Sub FrmImpostazioniGriglie_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The quick-settings form is created once on load and only shown by its button, so it is
        ' closed here together with this form.
        ImpostazioniRapide.EnableClose = True
        ImpostazioniRapide.Close()
    End Sub

    Private Sub cmdAuto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAuto.Click
        ' Rechains the times on every tab, each tab from its own first row.
        AssegnaTempiAuto()
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1042")
    End Sub
End Class
