' Shows each filtered athlete as a grid row listing their recorded radio-point passage times, and
' lets the user delete selected passages. A companion filter form, created once on load, holds the
' athlete list. Its update event and the refresh button both rebuild the grid from that list. The
' filter form is hidden rather than closed until this form closes. Deletions edit the athlete's
' PuntiRadio dictionary directly, and then the grid is rebuilt.
Imports Obterex.Engine
Public Class FrmPuntiRadioModifica

#Region "Dichiarazioni per la gestione della tabella"
    Private Const W_CELL_NOME As Integer = 200
    Private Const W_CELL As Integer = 60
    Private FrmCerca As FrmCercaFiltro

    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property


    ''' <summary>
    ''' The filter starts with every athlete of the race, so the first load shows all of them;
    ''' refresh becomes usable only once the filter form exists.
    ''' </summary>
    Private Sub CreaFormCerca()
        Me.FrmCerca = FrmCercaFiltro.CreateForm(Gara, False)
        AddHandler Me.FrmCerca.FormClosing, AddressOf CercaFormClosing

        cmdRefresh.Enabled = True
        Me.FrmCerca.AtletiFiltrati.AddRange(Gara.Atleti.Values)
        AddHandler Me.FrmCerca.UpdateChanged, AddressOf UpdateFiltro
    End Sub

    Private Sub MnuCerca_Click(sender As Object, e As EventArgs) Handles CmdCerca.Click
        If FrmCerca IsNot Nothing Then FrmCerca.Show()
    End Sub

    Private Sub UpdateFiltro()
        If FrmCerca Is Nothing Then Exit Sub '' Evita strani errori
        LoadAtleti(FrmCerca.AtletiFiltrati)
    End Sub

    ''' <summary>
    ''' Cancelling and hiding keeps the filter form and its settings alive for the search button; it
    ''' closes for real only after FrmCerca has been cleared.
    ''' </summary>
    Private Sub CercaFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        If FrmCerca IsNot Nothing Then
            e.Cancel = True
            FrmCerca.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. Column 0 holds the athlete description, with the athlete in
    ''' its Tag. Each further column holds one recorded passage, and columns are added on demand so
    ''' there are as many as the athlete with most passages needs. Athletes without a course get
    ''' only the name cell.
    ''' </summary>
    Private Sub LoadAtleti(ByVal atleti As List(Of Dati.DatiAtleta))
        Griglia.Rows.Clear()
        Griglia.Columns.Clear()
        Griglia.ColumnCount = 1
        Griglia.Columns(0).Width = W_CELL_NOME
        Griglia.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Griglia.Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Griglia.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable

        Dim intRiga As Integer = 1
        For Each d As Dati.DatiAtleta In atleti
            intRiga = Griglia.Rows.Add
            Griglia.Item(0, intRiga).Value = String.Format("{4}-{0}{1}{2}{1}{3} ({5})", d.NomeCompleto, ControlChars.NewLine, d.Categoria, d.Societa, d.Pettorale,
                                                        utils.Instance.GetSituazioneString(d.Situazione))
            Griglia.Item(0, intRiga).Tag = d

            Dim percorso As Dati.DatiPercorso = Gara.GetPercorso(d)
            If percorso Is Nothing Then Continue For

            Dim nTemp As New Dictionary(Of Integer, Integer) ' PuntoRadio > colonna
            Dim intColumn As Integer = 1

            ' Passages fill columns left to right in dictionary key order, restarting at column 1
            ' for each athlete.
            For Each tPunto In d.PuntiRadio.Keys
                ' Evita le eccezioni in caso di percorso cambiato
                If intColumn >= Griglia.ColumnCount Then
                    ' Aggiunge le nuove colonne
                    AddColumn()
                    Griglia.Columns(intColumn).SortMode = DataGridViewColumnSortMode.NotSortable
                End If
                Dim tPassaggio As TimeSpan = d.PuntiRadio(tPunto)
                ' The key packs the physical point in the low 16 bits and the pass index in the
                ' upper bits. For example, key 65539 gives
                ' point 3, pass 2.
                Dim nFisico As Integer = (tPunto And 65535)
                Dim nPassaggio As Integer = tPunto And Not 65535
                ' The pass index is stored zero-based and shown one-based; key 131077 gives point
                ' 5, pass 3.
                nPassaggio = (nPassaggio >> 16) + 1
                Griglia.Item(intColumn, intRiga).Value = $"{nFisico} ({nPassaggio}){ControlChars.NewLine}{utils.Instance.TsToString(tPassaggio)}"
                Griglia.Item(intColumn, intRiga).Style.BackColor = Color.LightGreen
                ' The raw key is kept so deletion can find the exact dictionary entry.
                Griglia.Item(intColumn, intRiga).Tag = tPunto
                Griglia.Columns(intColumn).Width = W_CELL
                intColumn += 1
            Next

        Next
    End Sub
#End Region

    ''' <summary>
    ''' Appends a wrapping column of the standard passage width; the caller sets its sort mode.
    ''' </summary>
    Private Sub AddColumn()
        'Aggiunge una colonna alla griglia (e ne imposta le proprietà)
        Dim intColumn As Integer = Griglia.ColumnCount
        Griglia.ColumnCount += 1
        Griglia.Columns(intColumn).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Griglia.Columns(intColumn).Width = W_CELL
    End Sub

#Region "Gestione Form"
    Private Sub FrmPuntiRadioModifica_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' FrmCerca is cleared before Close so CercaFormClosing no longer cancels, and the filter
        ' form actually closes.
        Dim tempCerca = FrmCerca
        If tempCerca IsNot Nothing Then
            FrmCerca = Nothing
            tempCerca.Close()
        End If
    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        UpdateFiltro()
    End Sub

    Private Sub FrmPuntiRadioModifica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Module1.LM.Translate(Me)
        cmdRefresh.Enabled = False

        CreaFormCerca()
        'l'elaborazione iniziale viene eseguita in fondo perchè aggiorna il filtro dopo la creazione del form
        UpdateFiltro()

    End Sub
#End Region

    Private Sub cmdCancella_Click(sender As Object, e As EventArgs) Handles cmdCancella.Click
        For Each c As DataGridViewCell In Griglia.SelectedCells
            If c.ColumnIndex <= 0 Then Continue For
            Dim d = TryCast(Griglia.Item(0, c.RowIndex).Tag, Dati.DatiAtleta)
            If d Is Nothing Then Continue For
            ' Empty passage cells have a Nothing Tag, which CInt turns into 0, so they are skipped
            ' below.
            Dim punto = CInt(Griglia.Item(c.ColumnIndex, c.RowIndex).Tag)
            If punto <= 0 Then Continue For

            If d.PuntiRadio.ContainsKey(punto) Then
                d.PuntiRadio.Remove(punto)
            End If
        Next
        ' Rebuilding from the filter list removes the deleted passages and shifts the remaining
        ' ones left.
        UpdateFiltro()
    End Sub
End Class
