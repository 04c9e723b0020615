' Builds a start-grid editor: a DataGridView with one row per minute and athletes in the cells,
' beside two grids that list categories and courses. All three are coloured by category, by course
' or by first control point, depending on the selected option. Carica rebuilds them in a fixed
' order (category grid, course grid, then athletes) because the side grids assign the colours that
' LoadAtleti only looks up. Each athlete sits in its cell as a DragCell, and a drop with no
' modifier, Shift, Alt or Control swaps it, rotates its category, shifts the whole category or
' shifts the selection. Every placement goes through ImpostaPosizione, which rewrites the
' athlete's start time from the row label and records the category name, and those names are
' passed to ImportExcel when the form closes.
Partial Public Class frmModificaGriglieEx

#Region " Costanti "

    ' Larghezza cella griglia 
    Private Const W_CELL As Integer = 140
#End Region

    ' Proprietà dati gara
    Private ReadOnly Property Gara() As Obterex.Engine.Dati.DatiGara
        Get
            ' Read on every access, so the form always works on the race currently held by the
            ' engine instance.
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Undo As New Stack(Of DragCell)
    Private Redo As New Stack(Of DragCell)
    ''' <summary>
    ''' Names of categories whose athletes were placed by ImpostaPosizione, kept without duplicates
    ''' and used on closing.
    ''' </summary>
    Private CategorieModificate As New List(Of String)

    ''' <summary>
    ''' Cell views keyed by whatever was coloured: a category object, a course object or a boxed
    ''' first-point number. Its Count picks the next palette entry, so clearing it in Carica
    ''' restarts colour assignment from the first colour.
    ''' </summary>
    Private CellColors As New Dictionary(Of Object, SourceGrid.Cells.Views.Cell)
    ''' <summary>
    ''' Plain colour for each key in CellColors, used for DataGridView cells, which take a Color
    ''' rather than a SourceGrid view. It is not cleared; entries are overwritten when keys are
    ''' coloured again.
    ''' </summary>
    Private Colors As New Dictionary(Of Object, Color)
    ''' <summary>
    ''' Maps a course name to the row Id string shown in the course grid; filled by
    ''' LoadGrigliaPercorsi.
    ''' </summary>
    Private Percorsi As New Dictionary(Of String, String)
    ''' <summary>
    ''' One editor shared by every side-grid cell; with EnableEdit off those cells are read-only.
    ''' </summary>
    Private Editor As New SourceGrid.Cells.Editors.TextBox(GetType(String))
    ''' <summary>
    ''' A drag starts only while DragSelected is set and the pointer has moved more than 10 pixels
    ''' from this mouse-down point.
    ''' </summary>
    Private DragPoint As Point
    Private DragSelected As Boolean
    ''' <summary>
    ''' Category of the athlete being dragged, read by DragOver to decide whether a Shift drop is
    ''' allowed.
    ''' </summary>
    Private LastCategoria As String

    ' Carica griglia delle categorie per colore
    Private Sub LoadGrigliaCategorie()
        ' Redim to a single row leaves only the header, so repeated loads rebuild the list instead
        ' of appending to it.
        Editor.EnableEdit = False
        GridCategorie.Dock = DockStyle.Fill
        GridCategorie.Redim(1, 3)
        GridCategorie.FixedRows = 1

        GridCategorie(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Categoria"))
        GridCategorie(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Percorso"))
        GridCategorie(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Primo Punto"))

        GridCategorie.Columns(0).Width = 100
        GridCategorie.Columns(1).Width = 100
        GridCategorie.Columns(2).Width = 80

        ' Row 0 is the header, so data rows start at 1. Categories with free start are left out
        ' here and in the athlete grid.
        Dim i As Integer = 1
        For Each Categoria In Gara.Categorie.Values
            If Categoria.PartenzaLibera Then Continue For
            GridCategorie.Rows.Insert(i)
            Dim cella = New SourceGrid.Cells.Cell(Categoria.Nome, Editor)
            ' Calling GetView here is what assigns the category colour, in enumeration order: the
            ' first listed category gets palette entry 0.
            If optColoreCategoria.Checked Then cella.View = GetView(Categoria)
            GridCategorie.Item(i, 0) = cella
            GridCategorie.Item(i, 1) = New SourceGrid.Cells.Cell(Categoria.Percorso, Editor)
            ' A course that is missing or has no points yields 0, which in first-point mode is
            ' coloured like any other point number.
            Dim pp = GetPrimoPunto(Categoria.Percorso)
            cella = New SourceGrid.Cells.Cell(pp, Editor)
            GridCategorie.Item(i, 2) = cella
            ' First-point colours are keyed by the number, so categories that share a first
            ' control also share a colour.
            If optPrimoPunto.Checked Then cella.View = GetView(pp)
            i += 1
        Next
    End Sub

    ' Carica griglia dei percorsi
    Private Sub LoadGrigliaPercorsi()
        Editor.EnableEdit = False
        GridPercorsi.Dock = DockStyle.Fill
        GridPercorsi.Redim(1, 3)
        GridPercorsi.FixedRows = 1

        GridPercorsi(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Id"))
        GridPercorsi(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Percorso"))
        GridPercorsi(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Primo Punto"))

        GridPercorsi.Columns(0).Width = 30
        GridPercorsi.Columns(1).Width = 100
        GridPercorsi.Columns(2).Width = 80

        Dim i As Integer = 1
        For Each percorso In Gara.Percorsi.Values
            GridPercorsi.Rows.Insert(i)
            ' The Id column is just the row position, 1 for the first course.
            GridPercorsi(i, 0) = New SourceGrid.Cells.Cell(i.ToString, Editor)
            Dim cella = New SourceGrid.Cells.Cell(percorso.Nome, Editor)
            If optColorePercorso.Checked Then cella.View = GetView(percorso)
            GridPercorsi(i, 1) = cella
            Dim pp = GetPrimoPunto(percorso)
            cella = New SourceGrid.Cells.Cell(pp, Editor)
            If optPrimoPunto.Checked Then cella.View = GetView(pp)
            GridPercorsi(i, 2) = cella
            ' Remembers the Id so GetCatCell can show a category's course as its short number.
            Percorsi(percorso.Nome) = i.ToString
            i += 1
        Next
    End Sub

    ''' <summary>
    ''' Restituisce la cella colorata con il colore della categoria
    ''' </summary>
    ''' <returns>Cella con lo sfondo della propria categoria</returns>
    Private Function GetCatCell(categoria As Obterex.Engine.Dati.DatiCategoria) As SourceGrid.Cells.Cell
        ' The cell is styled for the current colour mode. In category mode its text is the course
        ' Id, or X when the course is not in the course grid, instead of the category name.
        If categoria Is Nothing Then Return New SourceGrid.Cells.Cell("?")
        Dim cella As SourceGrid.Cells.Cell

        ' Colora titolo categoria
        If optColoreCategoria.Checked Then
            If Percorsi.ContainsKey(categoria.Percorso) Then
                cella = New SourceGrid.Cells.Cell(Percorsi(categoria.Percorso))
            Else
                cella = New SourceGrid.Cells.Cell("X")
            End If
            ' Indexing CellColors directly requires the category to have been coloured already by
            ' LoadGrigliaCategorie.
            cella.View = CellColors(categoria)

        ElseIf optColorePercorso.Checked Then
            cella = New SourceGrid.Cells.Cell(categoria.Nome)
            ' In course mode the colour comes from the course object, otherwise from its first
            ' point; no view is set when the course cannot be found.
            Dim percorso = Gara.GetPercorso(categoria.Percorso)
            If percorso IsNot Nothing Then cella.View = CellColors(percorso)
        Else
            cella = New SourceGrid.Cells.Cell(categoria.Nome)
            Dim percorso = Gara.GetPercorso(categoria.Percorso)
            If percorso IsNot Nothing Then cella.View = CellColors(GetPrimoPunto(percorso))
        End If
        Return cella
    End Function

    ' Carica tutti atleti nelle celle
    Private Sub LoadAtleti()
        ' Clears all rows and columns before rebuilding: column 0 holds time labels and columns 1
        ' onward hold athletes.
        Griglia.Rows.Clear()
        Griglia.Columns.Clear()
        Griglia.ColumnCount = 2

        Griglia.Columns(0).Width = 60
        Griglia.Columns(1).Width = W_CELL

        ' Athlete cells display DragCell.ToString, which has three lines, so wrapping plus auto
        ' row sizing makes each row tall enough.
        Griglia.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Griglia.Columns(1).DefaultCellStyle.WrapMode = DataGridViewTriState.True

        ' The grid runs from 00:00 to ten minutes past the latest start, one row per minute. For a
        ' latest start of 1:05, maxTime becomes 1:15 and rows 0 to 74 are added, so a row's index
        ' equals its minutes from midnight.
        Dim maxTime As New TimeSpan(0, 0, 0)
        Dim idx As Integer
        For Each atleta In Gara.Atleti.Values
            If atleta.TempoPartenza > maxTime Then maxTime = atleta.TempoPartenza
        Next
        maxTime = maxTime.Add(New TimeSpan(0, 10, 0))
        Dim startTime As New TimeSpan(0, 0, 0)
        Dim dt As New TimeSpan(0, 1, 0)
        While startTime < maxTime
            idx = Griglia.Rows.Add
            Griglia.Item(0, idx).Value = Obterex.Engine.Utils.Instance.TsToString(startTime)
            startTime = startTime.Add(dt)
        End While

        ' Inserisce gli atleti, se trova cella libera, altrimenti aggiunge colonna
        For Each categoria In Gara.Categorie.Values
            If categoria.PartenzaLibera Then Continue For
            ' The filter compares by reference with the combo item, which holds the same category
            ' objects taken from Gara.Categorie.
            If chkFiltroCategoria.Checked Then
                If categoria IsNot cmbCategoria.SelectedItem Then Continue For
            End If
            For Each Atleta In Gara.GetAtletiCategoria(categoria)

                ' With the start filter on, only categories whose Partenza equals the spinner
                ' value are loaded.
                If chkFiltroPartenza.Checked Then
                    If categoria Is Nothing Then Continue For
                    If Not categoria.Partenza = udPartenza.Value Then Continue For
                End If

                ' The row is hours*60 + minutes and seconds are dropped, so a start of 1:05:40
                ' lands on row 65.
                Dim rNum As Integer = (Atleta.TempoPartenza.Hours * 60) + Atleta.TempoPartenza.Minutes
                Dim D As New DragCell
                D.Atleta = Atleta
                ' Scans right from column 1 for the first empty cell in the row. When the scan
                ' passes the last column a new column is appended, so the loop always ends with a
                ' placement.
                Dim Col As Integer = 1
                While True
                    If Griglia.Item(Col, rNum).Value Is Nothing Then
                        D.Col = Col
                        D.Row = rNum
                        Griglia.Item(Col, rNum).Value = D
                        ' In category mode the colour comes from the category. Otherwise the
                        ' course colour is used in course mode, falling back to the colour of the
                        ' course's first point, and with no match BackColor stays Color.Empty.
                        If optColoreCategoria.Checked Then
                            If categoria IsNot Nothing Then
                                If CellColors.ContainsKey(categoria) Then
                                    D.BackColor = Colors(categoria)
                                End If
                            End If
                        Else
                            Dim percorso = Gara.GetPercorso(Atleta)
                            If percorso IsNot Nothing Then
                                If optColorePercorso.Checked AndAlso CellColors.ContainsKey(percorso) Then
                                    D.BackColor = Colors(percorso)
                                ElseIf percorso.NumeroPunti > 0 AndAlso CellColors.ContainsKey(percorso.SequenzaPunti(0)) Then
                                    D.BackColor = Colors(percorso.SequenzaPunti(0))
                                End If
                            End If
                        End If
                        ' The DragCell keeps its colour so ImpostaPosizione can repaint it
                        ' wherever it is moved.
                        Griglia.Item(Col, rNum).Style.BackColor = D.BackColor
                        Exit While
                    Else
                        Col += 1
                    End If
                    If Col >= Griglia.ColumnCount Then
                        AddColumn()
                    End If

                End While
            Next
        Next

        ' Aggiunge due colonne
        For i As Integer = 0 To 1
            ' Two empty spare columns on the right give room to drop athletes into rows that are
            ' already full.
            AddColumn()
        Next
    End Sub

    ' Aggiunge una colonna
    Private Sub AddColumn()
        ' The new column's index equals the old count.
        Dim idx = Griglia.ColumnCount
        Griglia.ColumnCount += 1
        Griglia.Columns(idx).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Griglia.Columns(idx).Width = W_CELL
    End Sub

    ' Restistuisce lo sfondo associato a chiave
    Private Function GetView(chiave As Object) As SourceGrid.Cells.Views.Cell
        ' Existing keys keep their view. A new key takes the palette colour at the current count,
        ' so the third key coloured gets GetColor(2), and Colors is updated so both dictionaries
        ' share keys.
        If CellColors.ContainsKey(chiave) Then Return CellColors(chiave)
        Dim o As New SourceGrid.Cells.Views.Cell
        o.BackColor = GetColor(CellColors.Count)
        CellColors(chiave) = o
        Colors(chiave) = o.BackColor
        Return o
    End Function

    ''' <summary>
    ''' Resolves the course by name and delegates to the object overload.
    ''' </summary>
    Private Function GetPrimoPunto(percorso As String) As Integer
        Dim p = Gara.GetPercorso(percorso)
        Return GetPrimoPunto(p)
    End Function

    ''' <summary>
    ''' Returns the first control point of the course, or 0 when there is no course or it has no
    ''' points.
    ''' </summary>
    Private Function GetPrimoPunto(percorso As Obterex.Engine.Dati.DatiPercorso) As Integer
        If percorso Is Nothing Then Return 0
        If percorso.NumeroPunti <= 0 Then Return 0
        Return percorso.SequenzaPunti(0)
    End Function

    Private Function GetColor(id As Integer) As Color
        ' Fixed palette for indices 0 to 46; any later index gets a random colour.
        Select Case id
            Case 0
                Return Color.FromArgb(255, 61, 74)
            Case 1
                Return Color.FromArgb(255, 123, 71)
            Case 2
                Return Color.FromArgb(255, 216, 0)
            Case 3
                Return Color.FromArgb(118, 255, 94)
            Case 4
                Return Color.FromArgb(0, 255, 255)
            Case 5
                Return Color.FromArgb(72, 0, 255)
            Case 6
                Return Color.FromArgb(255, 0, 220)
            Case 7
                Return Color.FromArgb(160, 160, 160)
            Case 8
                Return Color.FromArgb(255, 127, 127)
            Case 9
                Return Color.FromArgb(255, 178, 127)
            Case 10
                Return Color.FromArgb(255, 233, 127)
            Case 11
                Return Color.FromArgb(165, 255, 127)
            Case 12
                Return Color.FromArgb(127, 255, 255)
            Case 13
                Return Color.FromArgb(127, 146, 255)
            Case 14
                Return Color.FromArgb(161, 127, 255)
            Case 15
                Return Color.FromArgb(173, 72, 0)
            Case 16
                Return Color.FromArgb(0, 255, 174)
            Case 17
                Return Color.FromArgb(255, 163, 175)
            Case 18
                Return Color.FromArgb(255, 127, 36)
            Case 19
                Return Color.FromArgb(100, 149, 237)
            Case 20
                Return Color.FromArgb(139, 115, 85)
            Case 21
                Return Color.FromArgb(0, 0, 255)
            Case 22
                Return Color.FromArgb(255, 0, 110)
            Case 23
                Return Color.FromArgb(128, 128, 128)
            Case 24
                Return Color.FromArgb(127, 0, 0)
            Case 25
                Return Color.FromArgb(127, 106, 0)
            Case 26
                Return Color.FromArgb(91, 127, 0)
            Case 27
                Return Color.FromArgb(0, 127, 14)
            Case 28
                Return Color.FromArgb(0, 127, 127)
            Case 29
                Return Color.FromArgb(127, 0, 110)
            Case 30
                Return Color.FromArgb(192, 192, 192)
            Case 31
                Return Color.FromArgb(119, 136, 153)
            Case 32
                Return Color.FromArgb(198, 226, 255)
            Case 33
                Return Color.FromArgb(95, 159, 159)
            Case 34
                Return Color.FromArgb(32, 178, 170)
            Case 35
                Return Color.FromArgb(0, 191, 255)
            Case 36
                Return Color.FromArgb(0, 104, 139)
            Case 37
                Return Color.FromArgb(112, 219, 147)
            Case 38
                Return Color.FromArgb(131, 111, 255)
            Case 39
                Return Color.FromArgb(255, 193, 193)
            Case 40
                Return Color.FromArgb(139, 105, 105)
            Case 41
                Return Color.FromArgb(244, 164, 96)
            Case 42
                Return Color.FromArgb(205, 170, 125)
            Case 43
                Return Color.FromArgb(139, 115, 85)
            Case 44
                Return Color.FromArgb(255, 127, 36)
            Case 45
                Return Color.FromArgb(210, 180, W_CELL)
            Case 46
                Return Color.FromArgb(189, 183, 107)
            Case Else
                ' Randomize reseeds from the system timer, so each extra key gets a fresh random
                ' RGB value.
                Randomize()
                Return Color.FromArgb(CInt(255 * Rnd()), CInt(255 * Rnd()), CInt(255 * Rnd()))
        End Select
    End Function


    Private Sub frmModificaGriglieEx_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        ' Course colouring cannot be chosen when the race uses multiple courses.
        If Gara.MultiPercorso Then optColorePercorso.Enabled = False

        For Each categoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(categoria)
        Next
        ' Setting the index raises SelectedIndexChanged, which reloads only when the category
        ' filter is on; Carica below does the load either way.
        If cmbCategoria.Items.Count > 0 Then cmbCategoria.SelectedIndex = 0

        Carica()
        Griglia.AllowDrop = True
    End Sub


    ''' <summary>
    ''' Carica atleti, categorie e percorsi.
    ''' </summary>
    Public Sub Carica()
        ' Above 400 athletes a wait form is shown, and DoEvents lets it paint before the long
        ' synchronous reload.
        If Gara.Atleti.Count > 400 Then
            My.Forms.FrmWait.Show()
            Application.DoEvents()
        End If
        ' Clearing the views makes the side grids assign colours again from palette entry 0 for
        ' the active mode.
        CellColors.Clear()
        LoadGrigliaCategorie()
        LoadGrigliaPercorsi()
        LoadAtleti()
        If Gara.Atleti.Count > 400 Then frmMain.Instance.ResetWaitForm()
    End Sub


    Private Sub optColoreCategoria_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optColoreCategoria.CheckedChanged
        ' Radio buttons raise CheckedChanged both for the button being cleared and for the one
        ' being set; reloading only when checked avoids loading twice per switch.
        If optColoreCategoria.Checked Then Carica()
    End Sub

    Private Sub chkFiltroPartenza_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltroPartenza.CheckedChanged
        Carica()
    End Sub

    Private Sub udPartenza_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udPartenza.ValueChanged
        Carica()
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
    End Sub


    Private Sub chkNomi_CheckedChanged(sender As Object, e As EventArgs)
        Carica()
    End Sub

    Private Sub optPrimoPunto_CheckedChanged(sender As Object, e As EventArgs) Handles optPrimoPunto.CheckedChanged
        If optPrimoPunto.Checked Then Carica()
    End Sub

    Private Sub optColorePercorso_CheckedChanged(sender As Object, e As EventArgs) Handles optColorePercorso.CheckedChanged
        If optColorePercorso.Checked Then Carica()
    End Sub


#Region " Drag & Drop "

    ''' <summary>
    ''' Only records the press; the drag itself begins in MouseMove.
    ''' </summary>
    Private Sub Griglia_MouseDown(sender As Object, e As MouseEventArgs) Handles Griglia.MouseDown
        DragPoint = New Point(e.X, e.Y)
        DragSelected = True
    End Sub

    Private Sub Griglia_MouseMove(sender As Object, e As MouseEventArgs) Handles Griglia.MouseMove
        If Not DragSelected Then Exit Sub
        Dim dismissX As Integer = e.X - DragPoint.X
        Dim dismissY As Integer = e.Y - DragPoint.Y
        ' Hit-tests the press point, not the current one, so the dragged athlete is the one under
        ' the first click. Column 0 holds strings, so TryCast gives Nothing there and no drag
        ' starts.
        If Math.Abs(dismissX) > 10 OrElse Math.Abs(dismissY) > 10 Then
            Dim info = Griglia.HitTest(DragPoint.X, DragPoint.Y)
            If info.RowIndex < 0 OrElse info.ColumnIndex < 0 Then Exit Sub
            Dim cell = TryCast(Griglia.Item(info.ColumnIndex, info.RowIndex).Value, DragCell)
            If cell Is Nothing Then Exit Sub
            ' Refreshes the cell's coordinates from the grid so the drop handlers know its source
            ' position.
            cell.Col = info.ColumnIndex : cell.Row = info.RowIndex
            Try
                LastCategoria = cell.Atleta.Categoria
                ' DoDragDrop blocks until the drop is handled, and the drop handlers do the actual
                ' moving; any exception raised meanwhile is swallowed.
                Griglia.DoDragDrop(cell, DragDropEffects.Move)
            Catch ex As Exception
            End Try
            DragSelected = False
        End If
    End Sub

    Private Sub Griglia_MouseUp(sender As Object, e As MouseEventArgs) Handles Griglia.MouseUp
        DragSelected = False
    End Sub

    ' Rilascio cella trascinata
    Private Sub Grid_DragDrop(sender As Object, e As DragEventArgs) Handles Griglia.DragDrop
        ' Ignores any payload that is not a DragCell.
        If Not e.Data.GetDataPresent(GetType(DragCell)) Then Exit Sub
        Dim cellaTrascinata As DragCell = CType(e.Data.GetData(GetType(DragCell)), DragCell)
        Dim clientPoint As Point = Griglia.PointToClient(New Point(e.X, e.Y))
        Dim hti As DataGridView.HitTestInfo = Griglia.HitTest(clientPoint.X, clientPoint.Y)
        ' Drops on headers or on the time column (0) are rejected.
        If hti.RowIndex < 0 OrElse hti.ColumnIndex < 1 Then Exit Sub
        ' The target's occupant, if any, with its coordinates refreshed; Nothing means the target
        ' cell is empty.
        Dim _cell As DragCell = TryCast(Griglia.Item(hti.ColumnIndex, hti.RowIndex).Value, DragCell)
        If _cell IsNot Nothing Then
            _cell.Col = hti.ColumnIndex
            _cell.Row = hti.RowIndex
        End If

        ' Modifier keys are tested for exact equality, so a combination such as Shift+Control
        ' matches none and falls through to the plain swap.
        If Control.ModifierKeys = Keys.Shift Then
            SpostaAtleti(cellaTrascinata, _cell)


        ElseIf Control.ModifierKeys = Keys.Alt Then
            SpostaCategoria(cellaTrascinata, _cell, hti)
        ElseIf Control.ModifierKeys = Keys.Control Then
            SpostaSelezionati(cellaTrascinata, _cell, hti)
        Else
            InvertiPosizione(cellaTrascinata, _cell, hti)
        End If

        Griglia.Refresh()
        ' All changes are made in this handler, so the drag source is told nothing more happens.
        e.Effect = DragDropEffects.None
    End Sub

    ' Inizio trascinamento cella
    Private Sub Grid_DragEnter(sender As Object, e As DragEventArgs) Handles Griglia.DragEnter
    End Sub

    ' Controlla trascinamento cella
    Private Sub Griglia_DragOver(sender As Object, e As DragEventArgs) Handles Griglia.DragOver
        ' Mirrors the drop rules for cursor feedback: Shift only over an athlete of the dragged
        ' category, Control only over an empty cell, anything else allowed.
        Dim clientPoint As Point = Griglia.PointToClient(New Point(e.X, e.Y))
        Dim hti As DataGridView.HitTestInfo = Griglia.HitTest(clientPoint.X, clientPoint.Y)
        Dim selCell As DragCell = Nothing
        If hti.RowIndex >= 0 AndAlso hti.ColumnIndex >= 0 Then selCell = TryCast(Griglia.Item(hti.ColumnIndex, hti.RowIndex).Value, DragCell)
        If Control.ModifierKeys = Keys.Shift Then 'SHIFT LEGATO
            If selCell Is Nothing OrElse Not LastCategoria = selCell.Atleta.Categoria Then
                e.Effect = DragDropEffects.None
            Else
                e.Effect = DragDropEffects.Move
            End If
        ElseIf Control.ModifierKeys = Keys.Control Then
            If selCell Is Nothing Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        Else
            e.Effect = DragDropEffects.Move
        End If

        ' Scrolla 
        If e.Y <= Me.PointToScreen(New Point(Griglia.Location.X, Griglia.Location.Y)).Y + 60 Then
            ' A cursor within 60 pixels below the grid's top edge, in screen coordinates, scrolls
            ' up one row. The 100 ms sleep throttles the repeated DragOver events.
            If Griglia.FirstDisplayedScrollingRowIndex > 0 Then
                Griglia.FirstDisplayedScrollingRowIndex -= 1
                Threading.Thread.Sleep(100)
            End If
        End If
        ' Scrolls down one row when the cursor is within 10 pixels of the grid's bottom edge.
        If e.Y >= Me.PointToScreen(New Point(Griglia.Location.X + Griglia.Width, Griglia.Location.Y + Griglia.Height)).Y - 10 Then
            Griglia.FirstDisplayedScrollingRowIndex += 1
            Threading.Thread.Sleep(100)
        End If

    End Sub

    ' Imposta la posizione di una cella
    Private Sub ImpostaPosizione(cell As DragCell, col As Integer, row As Integer)
        ' Every placement goes through here; passing Nothing empties the cell and paints it white.
        Griglia.Item(col, row).Value = cell
        If cell Is Nothing Then
            Griglia.Item(col, row).Style.BackColor = Color.White
        Else
            Griglia.Item(col, row).Style.BackColor = cell.BackColor
            ' The athlete's start time is parsed from the time label in column 0 of the
            ' destination row, so the row alone decides the new time.
            Dim ss As String = CStr(Griglia.Item(0, row).Value)
            cell.Atleta.TempoPartenza = Obterex.Engine.Utils.Instance.StringToTs(ss)
            ' Records each category name once, so closing recalculates only the categories that
            ' were changed.
            If Not CategorieModificate.Contains(cell.Atleta.Categoria) Then
                CategorieModificate.Add(cell.Atleta.Categoria)
            End If
            ' Keeps the DragCell's own coordinates in step with the cell it now occupies.
            cell.Row = row : cell.Col = col
        End If
    End Sub

    ' Inverte la posizione di due atleti
    Private Sub InvertiPosizione(cell As DragCell, cellOld As DragCell, position As DataGridView.HitTestInfo)
        ' The source position is saved first because the next call overwrites cell.Row/Col. The
        ' occupant then goes there, and when it is Nothing the source cell is cleared, so a drop
        ' on an empty cell is a plain move.
        Dim oRow As Integer = cell.Row, oCol As Integer = cell.Col
        ImpostaPosizione(cell, position.ColumnIndex, position.RowIndex)
        Griglia.CurrentCell = Griglia.Item(position.ColumnIndex, position.RowIndex)
        ImpostaPosizione(cellOld, oCol, oRow)
    End Sub

    ' Sposta tutti gli atleti della stessa categoria
    Private Sub SpostaCategoria(cell As DragCell, cellOld As DragCell, position As DataGridView.HitTestInfo)
        ' Alt moves only onto an empty cell. dy is the drop's row offset, and it is applied to
        ' every athlete of the dragged category.
        If cellOld IsNot Nothing Then Exit Sub
        Dim dy As Integer = position.RowIndex - cell.Row

        Dim lista As New List(Of DragCell)
        For Row As Integer = 0 To Griglia.RowCount - 1
            For Col As Integer = 0 To Griglia.ColumnCount - 1
                Dim item = TryCast(Griglia.Item(Col, Row).Value, DragCell)
                If item Is Nothing Then Continue For
                If Not item.Atleta.Categoria = cell.Atleta.Categoria Then Continue For
                ' If any athlete would land before row 0, the whole move is cancelled before
                ' anything changes. For example, a drag from row 30 to row 25 gives dy = -5, and
                ' an athlete on row 3 would need row -2.
                If Row + dy < 0 Then
                    MessageBox.Show("Non è possibile spostare la categoria: il tempo di partenza di alcuni atleti è precedente al tempo di partenza gara.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub
                End If
                ' Coordinates are re-read from the scan so SpostaCelle clears the right cells.
                item.Row = Row
                item.Col = Col
                lista.Add(item)
            Next
        Next
        SpostaCelle(lista, dy)
    End Sub

    ''' <summary>
    ''' Shift drop: both ends must be athletes of the same category on different rows.
    ''' </summary>
    Private Sub SpostaAtleti(sourceCell As DragCell, destCell As DragCell)
        If sourceCell Is Nothing Then Exit Sub
        If destCell Is Nothing Then Exit Sub
        If sourceCell.Row = destCell.Row Then Exit Sub
        If Not sourceCell.Atleta.Categoria = destCell.Atleta.Categoria Then
            MessageBox.Show("Selezionare un atleta della stessa categoria", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ' dy steps one row at a time from the source row toward the target row.
        Dim dy As Integer = 1
        If sourceCell.Row > destCell.Row Then dy = -1
        Dim newRow As Integer = destCell.Row, oldRow As Integer = sourceCell.Row, oldCol As Integer = sourceCell.Col
        ' Walks the rows between, target row included. Each same-category athlete found moves into
        ' the slot vacated before it, and its own slot becomes the next vacancy. For example, with
        ' athletes on rows 10 (dragged), 12 and 15 (target), the one on row 12 goes to row 10 and
        ' the one on row 15 goes to row 12.
        For row As Integer = sourceCell.Row + dy To newRow Step dy

            For col As Integer = 1 To Griglia.ColumnCount - 1
                Dim portato = TryCast(Griglia.Item(col, row).Value, DragCell)
                If portato Is Nothing Then Continue For
                If portato.Atleta.Categoria = sourceCell.Atleta.Categoria Then
                    ImpostaPosizione(portato, oldCol, oldRow)
                    oldRow = row
                    oldCol = col
                End If

            Next
        Next

        ' The dragged athlete takes the last vacated slot, row 15 in that example.
        ImpostaPosizione(sourceCell, oldCol, oldRow)

    End Sub

    ' Sposta gli atleti selezionati
    Private Sub SpostaSelezionati(cell As DragCell, cellOld As DragCell, position As DataGridView.HitTestInfo)
        ' Control drop needs an empty target; every selected athlete moves by the dragged
        ' athlete's row offset.
        If cellOld IsNot Nothing Then Exit Sub
        Dim dy As Integer = position.RowIndex - cell.Row

        Dim lista As New List(Of DragCell)
        ' Uses each DragCell's stored Row/Col, which ImpostaPosizione keeps current. A negative
        ' target row cancels the move before any change.
        For i As Integer = 0 To Griglia.SelectedCells.Count - 1
            Dim item = TryCast(Griglia.Item(Griglia.SelectedCells(i).ColumnIndex, Griglia.SelectedCells(i).RowIndex).Value, DragCell)
            If item Is Nothing Then Continue For
            If item.Row + dy < 0 Then
                MessageBox.Show("Non è possibile spostare: il tempo di partenza di alcuni atleti è precedente al tempo di partenza gara.", "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            lista.Add(item)
        Next
        ' The dragged athlete moves even if it was not part of the selection.
        If Not lista.Contains(cell) Then lista.Add(cell)
        SpostaCelle(lista, dy)
        Griglia.ClearSelection()
    End Sub

    ' Sposta le celle della lista di offset righe
    Private Sub SpostaCelle(list As List(Of DragCell), offset As Integer)
        For Each c In list
            ' Rows are added below the grid as needed and labelled with their index as minutes,
            ' matching the labels from LoadAtleti.
            While c.Row + offset >= Griglia.RowCount
                Dim idx = Griglia.Rows.Add
                Griglia.Item(0, idx).Value = Obterex.Engine.Utils.Instance.TsToString(New TimeSpan(0, idx, 0))
            End While
            ' A VB For limit is evaluated once, at the starting column count. If the last existing
            ' column is reached still occupied, AddColumn makes the extra index valid, so an empty
            ' column is always found; each athlete takes the first empty column of its target row.
            For Col As Integer = 1 To Griglia.ColumnCount
                Dim old = TryCast(Griglia.Item(Col, c.Row + offset).Value, DragCell)
                If old Is Nothing Then
                    ' The old cell is cleared before the athlete is placed in the new one.
                    ImpostaPosizione(Nothing, c.Col, c.Row)
                    ImpostaPosizione(c, Col, c.Row + offset)
                    Exit For
                End If
                If Col = Griglia.ColumnCount - 1 Then AddColumn()
            Next
        Next
        ' DoEvents lets the grid repaint before control returns.
        Griglia.Refresh() : Application.DoEvents()
    End Sub
#End Region

    ''' <summary>
    ''' The changed category names are passed only once, at closing, so nothing is recalculated
    ''' while the form is open.
    ''' </summary>
    Private Sub frmModificaGriglieEx_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If CategorieModificate.Count > 0 Then
            ImportExcel.Instance.RicalcolaPosizioniPosizioniGriglie(CategorieModificate)
        End If
    End Sub

    Private Sub chkFiltroCategoria_CheckedChanged(sender As Object, e As EventArgs) Handles chkFiltroCategoria.CheckedChanged
        Carica()
    End Sub

    Private Sub cmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategoria.SelectedIndexChanged
        ' A new category selection matters only while the category filter is on.
        If chkFiltroCategoria.Checked Then Carica()
    End Sub

    ''' <summary>
    ''' Payload of each athlete cell: the athlete, its display colour and its current grid position.
    ''' </summary>
    Public Class DragCell
        Public Atleta As Obterex.Engine.Dati.DatiAtleta
        Public BackColor As Color

        ''' <summary>
        ''' Column and row in Griglia: set at load, refreshed before drags and drops, and updated by
        ''' ImpostaPosizione.
        ''' </summary>
        Friend Row As Integer
        Friend Col As Integer


        Public Overrides Function ToString() As String
            If Atleta Is Nothing Then Return ""
            ' Three lines separated by CRLF (placeholder 1 is used twice): NomeCompleto, Categoria
            ' and Societa.
            Return String.Format("{0}{1}{2}{1}{3}", Atleta.NomeCompleto, vbCrLf, Atleta.Categoria, Atleta.Societa)
        End Function

    End Class

End Class
