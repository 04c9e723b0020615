' Shows nations in a grid with a checkbox per row and returns the checked ones through
' NazioniSelezionate when OK is pressed. The code combo decides which code column is shown and
' drives the filter combo. Each change of either combo rebuilds the grid through LoadGrid, which
' takes its rows from GetLista. Each data row keeps its DatiNazione object in hidden column 1, so
' the OK handler can read the object back without searching for it.
Imports Evnovo.Nations

Public Class frmNazioniIso
    Public NazioniSelezionate As New List(Of DatiNazione)
    ''' <summary>
    ''' Set from the code combo's selected index each time that combo changes.
    ''' </summary>
    Public Codice As CodiceNazione = CodiceNazione.ISO

    Dim NazioniList As New List(Of DatiNazione)
    Dim NazioniBindingList As DevAge.ComponentModel.BoundList(Of DatiNazione)

    Private Sub frmNazioniIso_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
        CaricaFiltri()
    End Sub

    Private Sub CaricaFiltri()
        cmbFiltro.Items.Add(LM.T("Solo IOF"))
        cmbFiltro.Items.Add(LM.T("Solo CIO"))
        cmbFiltro.Items.Add(LM.T("Tutte"))
        cmbCodice.Items.Add("IOF")
        cmbCodice.Items.Add("CIO")
        cmbCodice.Items.Add("ISO (3166-1)")
        ' Setting the index here raises cmbCodice_SelectedIndexChanged, which sets the filter and
        ' fills the grid for the first time.
        cmbCodice.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' The filter index picks the rows: 0 keeps nations with a non-empty IOF code, 1 keeps those
    ''' with a non-empty IOC code, and 2 or no selection (-1) returns the manager's list unfiltered.
    ''' </summary>
    Private Function GetLista() As List(Of DatiNazione)
        Dim Naz As List(Of DatiNazione) = NationsManager.Instance.GetNazioniISO()

        Select Case cmbFiltro.SelectedIndex
            Case 0
                'IOF
                Dim Rit As New List(Of DatiNazione)
                For Each n In Naz
                    If String.IsNullOrEmpty(n.IOF) = False Then Rit.Add(n)
                Next
                Return Rit
            Case 1
                'IOC
                Dim Rit As New List(Of DatiNazione)
                For Each n In Naz
                    If String.IsNullOrEmpty(n.IOC) = False Then Rit.Add(n)
                Next
                Return Rit
            Case 2
                'Tutte
                Return Naz
            Case Else
                Return Naz
        End Select

    End Function

    Private Sub LoadGrid()

        ' Shrinking to the header row first drops the old data rows, so the next Redim rebuilds
        ' every data row.
        Grid.Redim(1, 5)

        Dim Naz As List(Of DatiNazione) = GetLista()

        ' Row 0 is the header, so 3 nations give 4 rows and data row i shows nation i - 1.
        Grid.Redim(Naz.Count + 1, 5)
        Grid.FixedRows = 1

        Grid(0, 0) = New SourceGrid.Cells.ColumnHeader("")
        Grid(0, 1) = New SourceGrid.Cells.ColumnHeader("")
        Grid(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Bandiera"))
        Select Case cmbCodice.SelectedIndex
            Case 0
                Grid(0, 3) = New SourceGrid.Cells.ColumnHeader("Iof")
            Case 1
                Grid(0, 3) = New SourceGrid.Cells.ColumnHeader("Ioc")
            Case 2
                Grid(0, 3) = New SourceGrid.Cells.ColumnHeader("Iso")
        End Select
        Grid(0, 4) = New SourceGrid.Cells.ColumnHeader(LM.T("Nome"))

        ' Column 1 holds the DatiNazione object, which only cmdOk_Click reads, so it stays hidden.
        Grid.Columns(1).Visible = False
        Grid.Columns(0).Width = 40
        Grid.Columns(2).Width = 40
        Grid.Columns(3).Width = 40
        Grid.Columns(4).Width = 200

        ' A single view instance is shared by every flag cell.
        Dim View As New SourceGrid.Cells.Views.Cell()

        For i = 1 To Naz.Count
            Grid(i, 0) = New SourceGrid.Cells.CheckBox("", False)


            Grid(i, 1) = New SourceGrid.Cells.Cell(Naz(i - 1))
            Grid(i, 2) = New SourceGrid.Cells.Cell("")
            Grid(i, 2).View = View
            Grid(i, 2).Image = Naz(i - 1).Bandiera

            ' The code column shows the IOF, IOC or ISO alpha-3 code, to match the header chosen
            ' above.
            Select Case cmbCodice.SelectedIndex
                Case 0
                    Grid(i, 3) = New SourceGrid.Cells.Cell(Naz(i - 1).IOF)
                Case 1
                    Grid(i, 3) = New SourceGrid.Cells.Cell(Naz(i - 1).IOC)
                Case 2
                    Grid(i, 3) = New SourceGrid.Cells.Cell(Naz(i - 1).IsoA3)
            End Select
            Grid(i, 4) = New SourceGrid.Cells.Cell(Naz(i - 1).Nome)
        Next

        Grid.ClipboardMode = SourceGrid.ClipboardMode.None
        Grid.AutoSizeCells()

    End Sub

    Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
        NazioniSelezionate.Clear()

        ' Starts at 1 to skip the header. Rows with an unchecked box or no nation object are left
        ' out.
        For i = 1 To Grid.RowsCount - 1
            If Grid(i, 0).Value = True Then
                Dim miaNazione As DatiNazione = Grid(i, 1).Value

                If miaNazione IsNot Nothing Then
                    Me.NazioniSelezionate.Add(miaNazione)
                End If
            End If
        Next

        ' Setting DialogResult closes a modal form, and the caller then reads NazioniSelezionate.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdAnnulla_Click(sender As System.Object, e As System.EventArgs) Handles cmdAnnulla.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdSelTutto_Click(sender As System.Object, e As System.EventArgs) Handles cmdSelTutto.Click
        For i = 1 To Grid.RowsCount - 1
            Grid(i, 0).Value = True
        Next
    End Sub

    Private Sub cmdDesTutto_Click(sender As System.Object, e As System.EventArgs) Handles cmdDesTutto.Click
        For i = 1 To Grid.RowsCount - 1
            Grid(i, 0).Value = False
        Next
    End Sub

    Private Sub cmbCodice_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbCodice.SelectedIndexChanged
        ' The index is stored as a CodiceNazione and compared with its members below. Choosing IOF
        ' or IOC fixes the filter to the matching code and locks it. Choosing ISO unlocks it and
        ' shows all nations.
        Me.Codice = cmbCodice.SelectedIndex
        Select Case Me.Codice
            Case CodiceNazione.IOF
                cmbFiltro.Enabled = False
                cmbFiltro.SelectedIndex = 0
            Case CodiceNazione.IOC
                cmbFiltro.Enabled = False
                cmbFiltro.SelectedIndex = 1
            Case CodiceNazione.ISO
                cmbFiltro.Enabled = True
                cmbFiltro.SelectedIndex = 2
        End Select
        ' Setting the filter index fires its own handler only when the index changes, so this call
        ' makes sure the grid also picks up the new code column.
        LoadGrid()
    End Sub

    Private Sub cmbFiltro_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbFiltro.SelectedIndexChanged
        LoadGrid()
    End Sub

#Region "Help"
    Private Sub FrmListeBase_HelpRequested(sender As System.Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' Opens the help file at a fixed topic id.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1029")
    End Sub
#End Region
End Class
