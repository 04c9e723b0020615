' Shows the fee-collection status of the current race in a grid, with a combo box offering "all"
' plus each registered club. Choosing an entry rebuilds the grid either as one row per club, with
' its fee, amount collected and receipt numbers, or as one row per athlete of the chosen club.
' Load fills the combo and selects the first entry, which raises the selection handler and so
' draws the all-clubs view first. Both grid builders keep the last row for totals. Printing reads
' the same combo text to choose between the club-list PDF and the single-club PDF.
Partial Friend Class FrmIncasso
    Inherits System.Windows.Forms.Form
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub CmbSocieta_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbSocieta.SelectedIndexChanged
        ' An empty combo text rebuilds nothing, so the grid keeps its previous contents.
        If CmbSocieta.Text <> "" Then
            ' This matches the first item added in Load only because both sides use the same
            ' translated string.
            If CmbSocieta.Text = LM.T("TUTTE") Then
                CaricaGrigliaTutte()
            Else
                CaricaGriglia(CmbSocieta.SelectedItem)
            End If
        End If
    End Sub
    Private Sub CaricaGrigliaTutte()
        Dim l As List(Of Engine.Dati.DatiSocieta)
        Dim i As Integer
        Dim s As Engine.Dati.DatiSocieta

        l = Gara.GetSocietaIscritte
        ' Shrinking to the header row before growing drops the cells of the previous view. Rows
        ' are the club count plus header, a blank spacer and totals: for 4 clubs, row 0 is the
        ' header, rows 1–4 are clubs, row 5 is empty and row 6 holds totals.
        Grid.Redim(1, 5)
        Grid.Redim(l.Count + 3, 5)
        Grid.FixedRows = 1
        Grid(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Cod."))
        Grid(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Società"))
        Grid(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Ricevuta"))
        Grid(0, 3) = New SourceGrid.Cells.ColumnHeader(LM.T("Quota"))
        Grid(0, 4) = New SourceGrid.Cells.ColumnHeader(LM.T("Incassato"))

        Grid.Columns(0).Width = 40
        Grid.Columns(1).Width = 240
        Grid.Columns(2).Width = 60
        Grid.Columns(3).Width = 60
        Grid.Columns(4).Width = 60

        Dim incassato As Double = 0
        Dim quota As Double = 0
        ' i is the grid row, one ahead of the list index, because row 0 is the header.
        For i = 1 To l.Count
            s = l.Item(i - 1)
            incassato = incassato + s.QuotaPagato
            quota = quota + s.Quota
            Grid(i, 0) = New SourceGrid.Cells.Cell(s.Codice)
            Grid(i, 1) = New SourceGrid.Cells.Cell(s.Nome)

            Dim ricevute = Gara.GetRicevuteSocieta(s)
            ' "ND" marks a club with no receipts. A club whose receipts are all cancelled gets an
            ' empty cell instead.
            If ricevute.Count = 0 Then
                Grid(i, 2) = New SourceGrid.Cells.Cell(LM.T("ND"))
            Else
                Dim ri = "", ric As Engine.Dati.DatiRicevuta
                For Each ric In ricevute
                    If ric.Annullata = False Then
                        ' Joins the non-cancelled receipt numbers with hyphens, so receipts 12 and
                        ' 15 give "12-15".
                        ri = $"{ri}{IIf(String.IsNullOrEmpty(ri), "", "-")}{ric.Numero}"
                    End If
                Next
                Grid(i, 2) = New SourceGrid.Cells.Cell(ri)
            End If

            Grid(i, 3) = New SourceGrid.Cells.Cell(String.Format("{0:F2}", s.Quota))
            Grid(i, 4) = New SourceGrid.Cells.Cell(String.Format("{0:F2}", s.QuotaPagato))
        Next
        ' RowsCount - 1 is the totals row, which leaves the row before it blank.
        Grid(Grid.RowsCount - 1, 2) = New SourceGrid.Cells.Cell("Totale")
        Grid(Grid.RowsCount - 1, 3) = New SourceGrid.Cells.Cell(String.Format("{0:F2}", quota))
        Grid(Grid.RowsCount - 1, 4) = New SourceGrid.Cells.Cell(String.Format("{0:F2}", incassato))

        Grid.ClipboardMode = SourceGrid.ClipboardMode.None
    End Sub
    Private Sub CaricaGriglia(ByVal soc As Engine.Dati.DatiSocieta)
        Dim l As List(Of Engine.Dati.DatiAtleta)
        Dim i As Integer

        l = Gara.GetAtletiSocieta(soc)
        Grid.Redim(1, 7)
        ' Same layout as the club view: athletes fill rows 1 to Count, then a blank row, then
        ' totals.
        Grid.Redim(l.Count + 3, 7)
        Grid.FixedRows = 1
        Grid(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Pett."))
        Grid(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Nome"))
        Grid(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Part."))
        Grid(0, 3) = New SourceGrid.Cells.ColumnHeader(LM.T("Categoria"))
        Grid(0, 4) = New SourceGrid.Cells.ColumnHeader(LM.T("Società"))
        Grid(0, 5) = New SourceGrid.Cells.ColumnHeader(LM.T("Quota"))
        Grid(0, 6) = New SourceGrid.Cells.ColumnHeader(LM.T("Pagato"))

        Grid.Columns(0).Width = 40
        Grid.Columns(1).Width = 120
        Grid.Columns(2).Width = 60
        Grid.Columns(3).Width = 80
        Grid.Columns(4).Width = 80
        Grid.Columns(5).Width = 40
        Grid.Columns(6).Width = 40

        Dim totpagato As Double = 0
        Dim totquota As Double = 0
        For i = 1 To l.Count
            Dim at = l.Item(i - 1)
            totquota = totquota + at.Quota
            ' An athlete's full fee counts toward the paid total only when Pagato is set, so a
            ' partial payment is never added.
            If at.Pagato Then totpagato = totpagato + at.Quota
            Grid(i, 0) = New SourceGrid.Cells.Cell(at.Pettorale)
            Grid(i, 1) = New SourceGrid.Cells.Cell(at.GetNome)
            Grid(i, 2) = New SourceGrid.Cells.Cell(Engine.Utils.Instance.TsToString(at.TempoPartenza))
            Grid(i, 3) = New SourceGrid.Cells.Cell(l.Item(i - 1).Categoria)
            Grid(i, 4) = New SourceGrid.Cells.Cell(l.Item(i - 1).Societa)
            Grid(i, 5) = New SourceGrid.Cells.Cell(String.Format("{0:F2}", at.Quota))
            If at.Pagato = True Then
                Grid(i, 6) = New SourceGrid.Cells.Cell(String.Format("{0:F2}", at.Quota))
            Else
                ' The format string has no placeholder, so the cell always shows the literal
                ' "0.00".
                Grid(i, 6) = New SourceGrid.Cells.Cell(String.Format("0.00", at.Quota))
            End If
        Next
        Grid(Grid.RowsCount - 1, 4) = New SourceGrid.Cells.Cell(LM.T("Totale"))
        Grid(Grid.RowsCount - 1, 5) = New SourceGrid.Cells.Cell(String.Format("{0:F2}", totquota))
        Grid(Grid.RowsCount - 1, 6) = New SourceGrid.Cells.Cell(String.Format("{0:F2}", totpagato))

        Grid.ClipboardMode = SourceGrid.ClipboardMode.None
    End Sub
    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub
    Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click
        Dim s As String

        s = Trim(CmbSocieta.Text)
        ' A blank selection also prints the full club list.
        If s = LM.T("TUTTE") Or s = "" Then
            frmMain.StampaElencoSocietaPDF(True)
        Else
            ' Passes the selected club object itself, the same object the combo supplies to
            ' CaricaGriglia.
            frmMain.StampaPDF(PDF.TipoStampaPDF.GrigliaSocieta, Nothing, CmbSocieta.SelectedItem, True, True)
        End If
    End Sub
    Private Sub FrmIncasso_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim s As Engine.Dati.DatiSocieta

        LM.Translate(Me, ToolTip1)
        LblLeggenda.Text = ""

        CmbSocieta.Items.Add(LM.T("TUTTE"))
        For Each s In Gara.GetSocietaIscritte
            ' The combo holds the club objects themselves, so SelectedItem can be handed straight
            ' to CaricaGriglia and to printing.
            CmbSocieta.Items.Add(s)
        Next s
        ' Setting the index raises SelectedIndexChanged, which builds the all-clubs grid on
        ' opening.
        CmbSocieta.SelectedIndex = 0
    End Sub
End Class
