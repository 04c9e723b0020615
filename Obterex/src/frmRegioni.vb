' Shows the regions from the nations manager in a grid with a checkbox per row, optionally
' filtered by a group chosen in a combo box. Each change of the filter rebuilds the whole grid
' from the full region list, so checkbox states are not kept across filter changes. A hidden
' column stores each region object, and OK reads it back from the checked rows into
' NazioniSelezionate for the caller.
Imports System.Windows.Forms
Imports SourceGrid.Cells
Imports SourceGrid
Imports SourceGrid.Cells.Views
Imports Evnovo.Nations

Public Class frmRegioni
    ''' <summary>
    ''' Filled only by cmdOk_Click; stays empty if the dialog is cancelled.
    ''' </summary>
    Public NazioniSelezionate As New List(Of DatiNazione)
    Private NazioniList As New List(Of DatiNazione)
    Private NazioniBindingList As DevAge.ComponentModel.BoundList(Of DatiNazione)

    Private Sub frmRegioni_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        ' The order of these entries must match the cases in ControlloFiltro, which receives the
        ' selected index.
        cmbFiltro.Items.Add(LM.T("Tutte"))
        cmbFiltro.Items.Add(LM.T("Italiane"))
        cmbFiltro.Items.Add(LM.T("Arge Alp"))
        cmbFiltro.Items.Add(LM.T("Alpe Adria"))
        cmbFiltro.Items.Add(LM.T("Spagnole"))
        cmbFiltro.Items.Add(LM.T("Gran Bretagna"))

        ' Changing the index from none to 0 also raises SelectedIndexChanged, which calls
        ' LoadGrid.
        cmbFiltro.SelectedIndex = 0

        LoadGrid()
    End Sub

    Private Function GetLista() As List(Of DatiNazione)
        Dim Regioni As New List(Of DatiNazione)
        For Each Reg As Evnovo.Nations.DatiNazione In Evnovo.Nations.NationsManager.Instance.GetRegioni()
            If ControlloFiltro(Reg, cmbFiltro.SelectedIndex) Then
                Regioni.Add(Reg)
            End If
        Next
        Return Regioni
    End Function

    Private Sub LoadGrid()
        ' Shrinking to the header row first drops the rows of the previous filter before the grid
        ' is regrown to the new count.
        Grid.Redim(1, 5)
        Dim ElencoRegioni As List(Of DatiNazione) = GetLista()
        Grid.Redim(ElencoRegioni.Count + 1, 5)
        Grid.FixedRows = 1
        Grid(0, 0) = New SourceGrid.Cells.ColumnHeader("")
        Grid(0, 1) = New SourceGrid.Cells.ColumnHeader("")
        Grid(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Bandiera"))
        Grid(0, 3) = New SourceGrid.Cells.ColumnHeader(LM.T("A3"))
        Grid(0, 4) = New SourceGrid.Cells.ColumnHeader(LM.T("Nome"))

        ' Column 1 holds the DatiNazione object itself and is hidden; cmdOk_Click reads the
        ' selection back from it.
        Grid.Columns(1).Visible = False
        Grid.Columns(0).Width = 40
        Grid.Columns(2).Width = 40
        Grid.Columns(3).Width = 40
        Grid.Columns(4).Width = 200

        ' One view instance is shared by every flag cell.
        Dim viewImage As New SourceGrid.Cells.Views.Cell()

        ' Data rows start at 1 because row 0 is the header, so row i shows list element i - 1.
        For i As Integer = 1 To ElencoRegioni.Count
            Grid(i, 0) = New SourceGrid.Cells.CheckBox("", False)
            Grid(i, 1) = New SourceGrid.Cells.Cell(ElencoRegioni(i - 1))
            Grid(i, 2) = New SourceGrid.Cells.Cell("")
            Grid(i, 2).View = viewImage
            Grid(i, 2).Image = ElencoRegioni(i - 1).Bandiera
            Grid(i, 3) = New SourceGrid.Cells.Cell(ElencoRegioni(i - 1).IsoA3)
            Grid(i, 4) = New SourceGrid.Cells.Cell(ElencoRegioni(i - 1).Nome)
        Next i

        Grid.ClipboardMode = SourceGrid.ClipboardMode.None
        Grid.AutoSizeCells()
    End Sub

    Private Function ControlloFiltro(ByVal reg As Evnovo.Nations.DatiNazione, ByVal filtro As Integer) As Boolean
        ' Index 0 and any unknown index accept every region; the others test the matching
        ' membership flag.
        Select Case filtro
            Case 0 : Return True
            Case 1 : Return reg.RegioneITA
            Case 2 : Return reg.ArgeAlp
            Case 3 : Return reg.AlpeAdria
            Case 4 : Return reg.RegioneESP
            Case 5 : Return reg.RegioneGBR
            Case Else
                Return True
        End Select
    End Function

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        NazioniSelezionate.Clear()
        ' Row 0 is the header, so the scan starts at 1.
        For i As Integer = 1 To Grid.RowsCount - 1
            If Grid(i, 0).Value = True Then
                ' The value comes from the hidden column 1 set in LoadGrid; Nothing values are
                ' skipped.
                Dim Nazione As Evnovo.Nations.DatiNazione = CType(Grid(i, 1).Value, Evnovo.Nations.DatiNazione)
                If Nazione IsNot Nothing Then NazioniSelezionate.Add(Nazione)
            End If
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdSelTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelTutto.Click
        ' Only checkboxes of the rows currently shown are affected.
        For i As Integer = 1 To Grid.RowsCount - 1
            Grid(i, 0).Value = True
        Next
    End Sub

    Private Sub cmdDesTutto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDesTutto.Click
        For i As Integer = 1 To Grid.RowsCount - 1
            Grid(i, 0).Value = False
        Next
    End Sub

    Private Sub opt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadGrid()
    End Sub

    Private Sub opt3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LoadGrid()
    End Sub

    Private Sub FrmListeBase_HelpRequested(ByVal sender As System.Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, CStr(1029))
    End Sub

    Private Sub cmbFiltro_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFiltro.SelectedIndexChanged
        ' Rebuilding the grid resets every checkbox to unchecked.
        LoadGrid()
    End Sub
End Class
