' Shows a chosen subset of a race's athletes in a grid, one row per athlete with a running number,
' arrival time, bib, name, club and status. Six status checkboxes build the filter. Unchecking any
' one of them clears the 'all' box, and checking the 'all' box checks all six. Opening the form
' shows only the header row. Refresh calls LoadGrid, which asks the current race for its
' chronological list limited to the ticked statuses and rebuilds the grid from that list.
Imports Obterex.Engine.Dati
Imports Obterex.Engine
Imports Obterex.Engine.Enums

Friend Class FrmCronologico
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The race is read from the engine singleton on every access, so LoadGrid works on whatever
    ''' race the engine holds when it runs, not one captured when the form opened.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Structure TypeCronologico
        Dim Index As Short
        Dim Tempo As Date
    End Structure

    Private Tempi() As TypeCronologico

    ''' <summary>
    ''' Unchecking a single status box clears the 'all' box so it no longer claims that every status
    ''' is selected. Checking a box never ticks 'all' back, even when all six end up checked.
    ''' </summary>
    Private Sub ChkCLA_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkCLA.CheckStateChanged
        If (Me.ChkCLA.CheckState = System.Windows.Forms.CheckState.Unchecked) Then ChkTutto.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    Private Sub ChkERR_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkERR.CheckStateChanged
        If (Me.ChkERR.CheckState = System.Windows.Forms.CheckState.Unchecked) Then ChkTutto.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    Private Sub ChkFTM_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkFTM.CheckStateChanged
        If (Me.ChkFTM.CheckState = System.Windows.Forms.CheckState.Unchecked) Then ChkTutto.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    Private Sub chkMAN_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkMAN.CheckStateChanged
        If (Me.chkMAN.CheckState = System.Windows.Forms.CheckState.Unchecked) Then ChkTutto.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    Private Sub ChkRIT_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkRIT.CheckStateChanged
        If (Me.ChkRIT.CheckState = System.Windows.Forms.CheckState.Unchecked) Then ChkTutto.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    Private Sub ChkSQU_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkSQU.CheckStateChanged
        If (Me.ChkSQU.CheckState = System.Windows.Forms.CheckState.Unchecked) Then ChkTutto.CheckState = System.Windows.Forms.CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' Only the checked state acts here, so unchecking 'all' leaves the individual boxes as they
    ''' are. Each assignment below fires that box's own handler, which does nothing because the box
    ''' is now checked.
    ''' </summary>
    Private Sub ChkTutto_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ChkTutto.CheckStateChanged
        If (Me.ChkTutto.CheckState = System.Windows.Forms.CheckState.Checked) Then
            ChkCLA.CheckState = System.Windows.Forms.CheckState.Checked
            ChkERR.CheckState = System.Windows.Forms.CheckState.Checked
            chkMAN.CheckState = System.Windows.Forms.CheckState.Checked
            ChkRIT.CheckState = System.Windows.Forms.CheckState.Checked
            ChkFTM.CheckState = System.Windows.Forms.CheckState.Checked
            ChkSQU.CheckState = System.Windows.Forms.CheckState.Checked
        End If
    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click

        Me.Close()
    End Sub
    ''' <summary>
    ''' The button is disabled while the grid is rebuilt so it cannot be pressed again mid-load.
    ''' </summary>
    Private Sub CmdRefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdRefresh.Click
        CmdRefresh.Enabled = False
        LoadGrid()
        CmdRefresh.Enabled = True
    End Sub

    ''' <summary>
    ''' Captions and tooltips are translated first. Five statuses are then preselected, and RIT
    ''' keeps whatever state the designer gave it. The grid gets only its header row until the first
    ''' refresh.
    ''' </summary>
    Private Sub FrmCronologico_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        ChkCLA.Checked = True
        ChkERR.Checked = True
        ChkFTM.Checked = True
        chkMAN.Checked = True
        ChkSQU.Checked = True
        Grid.Redim(1, 6)
        IntestazioneGriglia()
    End Sub

    Private Sub IntestazioneGriglia()
        Grid.FixedRows = 1
        Grid(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Prog."))
        Grid(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Tempo"))
        Grid(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Pett."))
        Grid(0, 3) = New SourceGrid.Cells.ColumnHeader(LM.T("Atleta"))
        Grid(0, 4) = New SourceGrid.Cells.ColumnHeader(LM.T("Società"))
        Grid(0, 5) = New SourceGrid.Cells.ColumnHeader(LM.T("Stato"))
        Grid.Columns(0).Width = 40
        Grid.Columns(1).Width = 70
        Grid.Columns(2).Width = 40
        Grid.Columns(3).Width = 150
        Grid.Columns(4).Width = 100
        Grid.Columns(5).Width = 40
    End Sub

    ''' <summary>
    ''' Each ticked box is mapped to its TypeSituazione and the resulting array is passed to
    ''' GetCronologico. With no boxes ticked the array is empty, and the grid shows whatever the
    ''' engine returns for that.
    ''' </summary>
    Private Sub LoadGrid()
        Dim listaTypeSituazione As New List(Of TypeSituazione)

        If ChkCLA.Checked = True Then listaTypeSituazione.Add(TypeSituazione.CLA)
        If ChkFTM.Checked = True Then listaTypeSituazione.Add(TypeSituazione.FTM)
        If ChkERR.Checked = True Then listaTypeSituazione.Add(TypeSituazione.ERR)
        If chkMAN.Checked = True Then listaTypeSituazione.Add(TypeSituazione.MAN)
        If ChkRIT.Checked = True Then listaTypeSituazione.Add(TypeSituazione.RIT)
        If ChkSQU.Checked = True Then listaTypeSituazione.Add(TypeSituazione.SQU)
        Dim lista As List(Of DatiAtleta) = Gara.GetCronologico(listaTypeSituazione.ToArray)
        ' The grid is sized to one header row plus one row per athlete, so 3 athletes give 4 rows.
        ' The header cells are set again right after the resize.
        Grid.Redim(lista.Count + 1, 6)
        IntestazioneGriglia()
        Dim stile As New SourceGrid.Cells.Views.Cell

        ' Grid row i shows list item i - 1, so row 1 holds the first athlete. Column 0 shows the
        ' 1-based position in this list, not a stored number. The status column shows the text
        ' that Helpers gives for the athlete's Situazione code.
        For i As Integer = 1 To lista.Count
            Grid(i, 0) = New SourceGrid.Cells.Cell(i)
            Grid(i, 1) = New SourceGrid.Cells.Cell(lista(i - 1).TempoArrivo)
            Grid(i, 2) = New SourceGrid.Cells.Cell(lista(i - 1).Pettorale)
            Grid(i, 3) = New SourceGrid.Cells.Cell(lista(i - 1).GetNome)
            Grid(i, 4) = New SourceGrid.Cells.Cell(lista(i - 1).Societa)
            Grid(i, 5) = New SourceGrid.Cells.Cell(Helpers.Instance.GetSituazione(lista(i - 1).Situazione))
        Next

        ' Copying grid contents to the clipboard is turned off.
        Grid.ClipboardMode = SourceGrid.ClipboardMode.None


    End Sub
End Class
