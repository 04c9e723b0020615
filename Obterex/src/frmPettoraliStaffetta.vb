' Shows the relay bibs of one category of the current race in a grid and lets the user pick one.
' Each row holds the relay bib, then for each leg the individual bib derived from it and that
' leg's course. Bibs already held by a relay or by an athlete are drawn dark red, the rest dark
' green. The Pettorali dictionary maps each grid row back to its relay bib record. When the dialog
' closes with OK, Pettorale and PettoraleStaffetta hold the choice.
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports SourceGrid

Public Class frmPettoraliStaffetta
    Public Pettorale As Integer = 0
    Public PettoraleStaffetta As Engine.Dati.DatiPettoraleStaffetta
    Private Categoria As Engine.Dati.DatiCategoria
    Private Pettorali As Dictionary(Of Integer, Engine.Dati.DatiPettoraleStaffetta) = New Dictionary(Of Integer, DatiPettoraleStaffetta)
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Public Sub New(ByVal cat As Engine.Dati.DatiCategoria)
        InitializeComponent()
        Me.Categoria = cat
    End Sub

    Private Sub frmPettoraliStaffetta_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        LoadGrid()
    End Sub

    Private Sub LoadGrid()
        ' Outside relay races only one leg is shown. With 3 legs the grid gets 7 columns: 0 for
        ' the relay bib, then 1/2, 3/4 and 5/6 for each leg's bib and course.
        Dim nFraz As Integer = IIf(Gara.TipoGara = TypeGara.Staffetta, Categoria.Frazionisti, 1)
        ' A single row is created here, the header; data rows are appended later.
        Grid.Redim(1, nFraz * 2 + 1)
        Grid.FixedRows = 1
        Grid(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Staffetta"))
        Grid.Columns(0).Width = 70

        For i As Integer = 0 To nFraz - 1
            Grid(0, i * 2 + 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Pett. {0}", i + 1))
            Grid(0, i * 2 + 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Percorso {0}", i + 1))

            Grid.Columns(i * 2 + 1).Width = 50
            Grid.Columns(i * 2 + 2).Width = 100
        Next


        Dim cellBlue As SourceGrid.Cells.Views.Cell = New SourceGrid.Cells.Views.Cell
        Dim cr As Integer = 1
        For Each ps As Engine.Dati.DatiPettoraleStaffetta In Gara.PettoraliStaffetta
            ' Records of other categories are skipped by comparing the category name.
            If ps.Categoria <> Categoria.Nome Then Continue For
            Dim celloOk As SourceGrid.Cells.Views.Cell = New SourceGrid.Cells.Views.Cell With {.ForeColor = Color.DarkGreen}
            Dim celloOkRed As SourceGrid.Cells.Views.Cell = New SourceGrid.Cells.Views.Cell With {.ForeColor = Color.DarkRed}

            ' The new row is appended at the end, so its index matches cr, which starts at 1 below
            ' the header.
            Grid.Rows.Insert(Grid.RowsCount)
            ' The relay bib is red when any relay already uses it.
            Dim pCell As SourceGrid.Cells.Cell = New SourceGrid.Cells.Cell(ps.Pettorale) With {.View = IIf(IsUsedStaff(ps.Pettorale), celloOkRed, celloOk)}

            Grid(cr, 0) = pCell

            For i As Integer = 0 To ps.Percorsi.Count - 1

                ' The leg bib comes from the relay bib, the 1-based leg number and the race's
                ' PettStaffettaXXXS setting.
                Dim pettCell As Integer = AssegnaPercorsi.Instance.GetPettorale(ps.Pettorale, i + 1, Gara.PettStaffettaXXXS)

                ' A leg bib is red when an athlete already carries it.
                Dim pettCellX As SourceGrid.Cells.Cell = New SourceGrid.Cells.Cell(pettCell) With {.View = IIf(IsUsed(pettCell), celloOkRed, celloOk)}
                Grid(cr, i * 2 + 1) = pettCellX
                Grid(cr, i * 2 + 2) = New SourceGrid.Cells.Cell(ps.Percorsi(i))
            Next


            ' Keyed by grid row so cmdOk can turn the selected row back into its record.
            Pettorali(cr) = ps
            cr += 1
        Next

        Grid.SelectionMode = SourceGrid.GridSelectionMode.Row
        Grid.Selection.EnableMultiSelection = False
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim selRow As Integer = GetSelectRow()
        ' GetSelectRow gives -1 with no selection, and row 0 is the header, so both are rejected.
        If selRow <= 0 Then
            MessageBox.Show(LM.T("Selezionare un pettorale."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Pettorale = Grid(selRow, 0).Value
        PettoraleStaffetta = Pettorali(selRow)

        ' If the user answers No, the dialog stays open, but both public fields already hold the
        ' new choice.
        If IsUsedStaff(Pettorale) Then
            If MessageBox.Show("Pettorale già utilizzato, continuare?", "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub FrmListeBase_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

    End Sub

    Private Sub RefreshGrid()
        Dim w As Integer = Grid.Width
        Grid.Width = w - 1
        Grid.Refresh()
        Grid.Width = w
        Grid.Refresh()
    End Sub

    ''' <summary>
    ''' Linear scan over all athletes of the race.
    ''' </summary>
    Private Function IsUsed(ByVal pett As Integer) As Boolean
        For Each a As DatiAtleta In Gara.Atleti.Values
            If a.Pettorale = pett Then Return True
        Next
        Return False
    End Function

    Private Function IsUsedStaff(ByVal pett As Integer) As Boolean
        For Each s As DatiStaffetta In Gara.Staffette.Values
            If s.Pettorale = pett Then Return True
        Next
        Return False
    End Function


    ''' <summary>
    ''' Returns the first row index in the selection region, or -1 when nothing is selected.
    ''' </summary>
    Private Function GetSelectRow() As Integer

        Dim selR() As Integer = Grid.Selection.GetSelectionRegion.GetRowsIndex
        For Each r As Integer In selR
            Return r

        Next

        Return -1
    End Function

End Class
