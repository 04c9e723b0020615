' Builds a grid with one row per athlete: a description cell, a status cell, a start cell, one
' cell per control point of the athlete's course in order, and a finish cell. Each of these cells
' is coloured green or orange by whether a time or punch was recorded. Rows come from a separate
' search form; opening it subscribes to its UpdateChanged event, and each update or refresh click
' reloads the grid from its filtered athlete list. Closing the search form drops the reference and
' disables refresh.
Option Strict On
Option Explicit On

Imports Obterex.Engine

Public Class FrmPuntiOverview

    Const W_CELL_NOME As Integer = 200
    Const W_CELL As Integer = 40

    Private ReadOnly Property Gara As Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private FrmCerca As FrmCercaFiltro

    Private Sub MnuCerca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCerca.Click
        ' A visible search form is kept instead of opening a second one; a hidden leftover is
        ' discarded and replaced.
        If Not FrmCerca Is Nothing Then
            If FrmCerca.Visible Then
                Exit Sub
            Else
                FrmCerca = Nothing
            End If
        End If

        FrmCerca = FrmCercaFiltro.CreateForm(Gara, False)
        AddHandler FrmCerca.FormClosing, AddressOf CercaFormClosing
        FrmCerca.Show()

        cmdRefresh.Enabled = True
        AddHandler FrmCerca.UpdateChanged, AddressOf UpdateFiltro
    End Sub


    Private Sub UpdateFiltro()
        If FrmCerca Is Nothing Then
            Exit Sub
        End If

        Call LoadAtleti(FrmCerca.AtletiFiltrati)
    End Sub

    Private Sub CercaFormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs)
        FrmCerca = Nothing
        cmdRefresh.Enabled = False
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch. Columns grow to fit the longest course, so rows with shorter
    ''' courses leave trailing cells empty, and an athlete without a course keeps only the
    ''' description and status cells.
    ''' </summary>
    Private Sub LoadAtleti(atleti As List(Of Dati.DatiAtleta))
        Dim Riga As Integer
        Dim Col As Integer
        Griglia.Rows.Clear()
        Griglia.Columns.Clear()

        Griglia.ColumnCount = 3
        Griglia.Columns(0).Width = W_CELL_NOME
        Griglia.Columns(1).Width = W_CELL
        Griglia.Columns(2).Width = W_CELL
        Griglia.AutoSizeRowsMode = DataGridViewAutoSizeRowsMode.AllCells
        Griglia.Columns(0).DefaultCellStyle.WrapMode = DataGridViewTriState.[True]

        Riga = 1
        For Each A As Dati.DatiAtleta In atleti
            Col = 2
            Riga = Griglia.Rows.Add
            Griglia.Item(0, Riga).Value = String.Format("{4}-{0}{1}{2}{1}{3}", A.NomeCompleto, vbCrLf, A.Categoria, A.Societa, A.Pettorale)
            Griglia.Item(1, Riga).Value = Utils.Instance.GetSituazioneString(A.Situazione)

            Dim per As Dati.DatiPercorso
            per = Gara.GetPercorso(A)
            If per Is Nothing Then
                Continue For
            End If
            ' Counts how often each control number has appeared so far in this course, so a
            ' repeated control is checked as its first, second, and later visit. For the sequence
            ' 31, 45, 31 the progressive numbers are 1, 1, 2.
            Dim PuntiInseriti As New Dictionary(Of Integer, Integer)

            Griglia.Item(2, Riga).Value = "STA"
            If A.TempoPartenzaSportIdent.TotalSeconds > 0 Then
                Griglia.Item(2, Riga).Style.BackColor = Color.LightGreen
            Else
                Griglia.Item(2, Riga).Style.BackColor = Color.Orange
            End If

            Dim ColStartPunti As Integer
            Dim ColEndPunti As Integer

            ColStartPunti = 3
            For Punto = 0 To per.NumeroPunti - 1
                If Griglia.ColumnCount <= ColStartPunti + Punto Then
                    AddColumn()
                End If
                Dim numPunto = per.SequenzaPunti(Punto)
                Griglia.Item(ColStartPunti + Punto, Riga).Value = numPunto
                Dim NumeroProgressivoPunto As Integer

                If PuntiInseriti.ContainsKey(numPunto) Then
                    PuntiInseriti(numPunto) += 1
                Else
                    PuntiInseriti(numPunto) = 1
                End If
                NumeroProgressivoPunto = PuntiInseriti(numPunto)

                ' Tries the check with True first and then with False. Passing the first gives
                ' lime green, passing only the second gives light green, and failing both gives
                ' orange.
                If A.IsPuntoPunzonato(numPunto, NumeroProgressivoPunto, True) Then
                    Griglia.Item(ColStartPunti + Punto, Riga).Style.BackColor = Color.LimeGreen
                ElseIf A.IsPuntoPunzonato(numPunto, NumeroProgressivoPunto, False) Then
                    Griglia.Item(ColStartPunti + Punto, Riga).Style.BackColor = Color.LightGreen
                Else
                    Griglia.Item(ColStartPunti + Punto, Riga).Style.BackColor = Color.Orange
                End If
            Next
            ' The finish follows the last point. With 5 points, start sits in column 2, points in
            ' columns 3 to 7 and finish in column 8.
            ColEndPunti = ColStartPunti + per.NumeroPunti


            ' At most one column can be missing here, because the loop already created every
            ' column up to the last point.
            If Griglia.ColumnCount <= ColEndPunti Then
                AddColumn()
            End If

            Griglia.Item(ColEndPunti, Riga).Value = "FIN"
            If A.TempoArrivo.TotalSeconds > 0 Then
                Griglia.Item(ColEndPunti, Riga).Style.BackColor = Color.LightGreen
            Else
                Griglia.Item(ColEndPunti, Riga).Style.BackColor = Color.Orange
            End If

        Next
    End Sub

    ''' <summary>
    ''' Appends one column with the same width and wrapping as the point columns.
    ''' </summary>
    Private Sub AddColumn()
        Dim iCol = Griglia.ColumnCount
        Griglia.ColumnCount += 1
        Griglia.Columns(iCol).DefaultCellStyle.WrapMode = DataGridViewTriState.[True]
        Griglia.Columns(iCol).Width = W_CELL
    End Sub

    Private Sub FrmPuntiOverview_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not FrmCerca Is Nothing Then
            ' Closing the search form also runs its FormClosing handler, which clears FrmCerca.
            FrmCerca.Close()
        End If

    End Sub

    Private Sub cmdRefresh_Click(sender As Object, e As EventArgs) Handles cmdRefresh.Click
        UpdateFiltro()
    End Sub

    Private Sub FrmPuntiOverview_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        ' Refresh stays disabled until a search form is opened.
        cmdRefresh.Enabled = False
    End Sub
End Class
