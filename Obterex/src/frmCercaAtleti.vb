' Search dialog that finds athletes in a chosen national list, either by part of the name or by
' society code, and returns the picked one through the public Atleta field. On load it builds the
' grid headers and fills both combo boxes, preselecting the list passed to the constructor. Cerca
' refills the grid and the Atleti list in the same order, so grid row n (after the header row)
' matches Atleti(n - 1). The OK button and double-click both rely on that mapping to return a
' selection.
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers

Friend Class frmCercaAtleti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read by the caller after the form closes; Cancel resets it to Nothing, while OK with no
    ''' selected row leaves it unchanged.
    ''' </summary>
    Public Atleta As Obterex.Engine.Dati.ElencoAtleta = Nothing
    Public Elenco As Obterex.Engine.Dati.ElencoNazione

    ''' <summary>
    ''' Set only by Cerca in society mode; CheckFiltro compares each athlete against the last value
    ''' stored here.
    ''' </summary>
    Dim intCodice As Short
    Dim strSocieta As String
    ''' <summary>
    ''' Holds the current matches in grid order, one entry per data row, so the header row is not
    ''' counted.
    ''' </summary>
    Dim Atleti As New List(Of Obterex.Engine.Dati.ElencoAtleta)


    Private Sub cmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnnulla.Click
        Atleta = Nothing
        Me.Close()

    End Sub

    Private Sub cmdCerca_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCerca.Click
        Cerca()
    End Sub

    Private Sub Cerca()
        lblNessuno.Visible = False
        ' If TestNumero rejects the code, the search stops before the grid is reset, so earlier
        ' results stay visible.
        If OptSocieta.Checked = True Then
            If TestNumero(txtCodice.Text) = False Then
                Exit Sub
            Else
                ' The code is truncated, for example "12.7" becomes 12.
                intCodice = Int(CDbl(txtCodice.Text))
                strSocieta = NomeSocieta(intCodice)
            End If
        End If

        ' Shrinking to one row keeps only the header and drops the previous results.
        Grid.Redim(1, 4)

        Dim trovato As Boolean = False
        Atleti.Clear()
        For Each at As ElencoAtleta In Elenchi.Instance.GetAtleti(Me.GetNazione(Me.cmbElenco)).Values
            If CheckFiltro(at) Then
                ' Each match is appended at the current row count, so the first match lands at row
                ' 1, just under the header.
                Dim rowi As Short = Me.Grid.RowsCount
                Grid.Rows.Insert(rowi)
                Grid(rowi, 0) = New SourceGrid.Cells.Cell(at.Tessera)
                Grid(rowi, 1) = New SourceGrid.Cells.Cell(at.GetNome)
                Grid(rowi, 2) = New SourceGrid.Cells.Cell(at.CodiceSocieta)
                Grid(rowi, 3) = New SourceGrid.Cells.Cell(NomeSocieta(at.CodiceSocieta))
                Atleti.Add(at)
                trovato = True
            End If
        Next at

        ' The "none found" label shows only when no athlete passed the filter.
        lblNessuno.Visible = trovato = False
    End Sub

    Private Sub LoadGrid()
        Grid.Redim(1, 4)
        ' One fixed row keeps the header in place and separate from the results.
        Grid.FixedRows = 1
        Grid(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Tessera"))
        Grid(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Nome"))
        Grid(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Cod."))
        Grid(0, 3) = New SourceGrid.Cells.ColumnHeader(LM.T("Società"))
        Me.Grid.Columns(0).Width = 60
        Me.Grid.Columns(1).Width = 200
        Me.Grid.Columns(2).Width = 40
        Me.Grid.Columns(3).Width = 180
        Grid.ClipboardMode = SourceGrid.ClipboardMode.None
        Grid.SelectionMode = SourceGrid.GridSelectionMode.Row

    End Sub

    ''' <summary>
    ''' In name mode this is a case-insensitive substring test on the trimmed text; "ros" matches
    ''' "Rossi Mario". With empty text, InStr returns 1, so every athlete matches.
    ''' </summary>
    Private Function CheckFiltro(ByVal at As ElencoAtleta) As Boolean
        If optNome.Checked Then
            Dim intPos As Short
            intPos = InStr(1, at.GetNome, Trim(txtNome.Text), CompareMethod.Text)
            If intPos > 0 Then
                Return True
            Else
                Return False
            End If
        Else
            If at.CodiceSocieta = intCodice Then
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' The society name is looked up in the nation selected in cmbElenco, not in cmbNazioneSocieta.
    ''' It returns an empty string when nothing is selected there.
    ''' </summary>
    Private Function NomeSocieta(ByRef codice As Int32) As String
        Dim nazione = TryCast(cmbElenco.SelectedItem, ElencoNazione)
        If nazione IsNot Nothing Then
            Return Elenchi.Instance.GetNomeSocieta(codice, nazione.Codice)
        Else
            Return ""
        End If
    End Function

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOk.Click
        ' Only the first selected row is used; the header row is subtracted, so row 3 maps to
        ' Atleti(2).
        Dim rows = Me.Grid.Selection.GetSelectionRegion().GetRowsIndex()
        If rows.Length > 0 Then
            Atleta = Me.Atleti(rows(0) - 1)
        End If
        Me.Close()
    End Sub

    Private Sub frmCercaAtleti_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        LoadGrid()

        For Each naz As ElencoNazione In Elenchi.Instance.NazioniSocieta
            Me.cmbNazioneSocieta.Items.Add(naz)
        Next

        If Me.cmbNazioneSocieta.Items.Count > 0 Then
            Me.cmbNazioneSocieta.SelectedIndex = 0
        End If

        ' The list passed in is preselected by reference; the SelectedIndexChanged handler then
        ' stores the selection back into Elenco.
        For Each naz As ElencoNazione In Elenchi.Instance.NazioniAtleti
            Me.cmbElenco.Items.Add(naz)
            If naz Is Me.Elenco Then
                Me.cmbElenco.SelectedItem = naz
            End If
        Next

    End Sub

    Private Sub Griglia_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        cmdOk_Click(cmdOk, New System.EventArgs())
    End Sub

    Private Sub optNome_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optNome.CheckedChanged
        If eventSender.Checked Then txtNome.Focus()
    End Sub

    Private Sub OptSocieta_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OptSocieta.CheckedChanged
        ' Entering society mode with an empty code box fills in "0", so the search has a number to
        ' test.
        If eventSender.Checked Then
            If txtCodice.Text = "" Then
                txtCodice.Text = "0"
                txtCodice.Focus()
            End If
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Public Sub New(ByVal nazione As ElencoNazione)
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Elenco = nazione
    End Sub

    Private Sub txtCodice_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtCodice.TextChanged
        ' Any text TestNumero rejects is replaced by 0, so the box keeps a usable code.
        If TestNumero((txtCodice.Text)) = False Then txtCodice.Text = 0
    End Sub

    Private Sub txtCodice_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As KeyPressEventArgs) Handles txtCodice.KeyPress
        ' Typing in the code box switches to society mode, and Enter starts the search at once.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Me.OptSocieta.Checked = True
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            cmdCerca.Focus()
            cmdCerca_Click(cmdCerca, New System.EventArgs())
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtNome_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As KeyPressEventArgs) Handles txtNome.KeyPress
        ' Typing in the name box switches to name mode, and Enter starts the search at once.
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Me.optNome.Checked = True
        If KeyAscii = System.Windows.Forms.Keys.Return Then
            cmdCerca.Focus()
            cmdCerca_Click(cmdCerca, New System.EventArgs())
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub Grid_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Grid.DoubleClick
        ' Requiring a row above 0 skips the header row and ignores a click with no active row.
        If Me.Grid.Selection.ActivePosition.Row > 0 Then
            Me.Atleta = Me.Atleti(Me.Grid.Selection.ActivePosition.Row - 1)
            Me.Close()
        End If
    End Sub


    ''' <summary>
    ''' Returns the code of the selected ElencoNazione, the combo text when the item is of another
    ''' type, or an empty string when nothing is selected.
    ''' </summary>
    Private Function GetNazione(ByVal combobox As ComboBox) As String
        If combobox.SelectedItem IsNot Nothing Then
            Dim naz = TryCast(combobox.SelectedItem, ElencoNazione)
            If naz Is Nothing Then
                Return combobox.Text
            Else
                Return naz.Codice
            End If
        Else
            Return ""
        End If

    End Function
    Private Sub cmbElenco_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbElenco.SelectedIndexChanged
        ' Keeps Elenco in step with the combo; it becomes Nothing when the selected item is not an
        ' ElencoNazione.
        Elenco = TryCast(Me.cmbElenco.SelectedItem, ElencoNazione)
    End Sub
End Class
