' Builds a grid that lists each category of the current competition next to an editable count of
' free spaces to create, starting at zero, and fills it when the form loads.
Imports SourceGrid
Imports Obterex.Engine.Dati
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Editors
Imports Evnovo.Nations


Public Class frmCreaSpaziLiberi
    Inherits System.Windows.Forms.Form

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub LoadGrid()
        ' One extra row holds the headers, so three categories give four rows.
        Grid.Redim(Gara.Categorie.Count + 1, 2)
        Grid.FixedRows = 1
        Grid.FixedColumns = 1

        Grid(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Categoria"))
        Grid(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Spazi liberi da creare"))

        Grid.Columns(0).Width = 100
        Grid.Columns(1).Width = 100

        ' Every count cell shares this one editor, which allows only whole numbers from 0 to 100
        ' in steps of 1.
        Dim editor = New SourceGrid.Cells.Editors.NumericUpDown(GetType(Integer), 100, 0, 1)

        Dim row = 1
        For Each c In Gara.Categorie.Values
            Grid(row, 0) = New SourceGrid.Cells.Cell(c.Nome)
            Grid(row, 1) = New SourceGrid.Cells.Cell(0, editor)
            row += 1
        Next

        Grid.ClipboardMode = ClipboardMode.None
        Grid.AutoSizeCells()
    End Sub

    Private Sub frmCreaSpaziLiberi_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Call LoadGrid()
    End Sub

End Class
