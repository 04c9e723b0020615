Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' Control sequence of a Trail-O course: one grid row per point with its answers and settings.
''' Variant points (relays) share the number of their group and add their code, e.g. 3a, 3b; the
''' names follow every edit of the variant columns (ValueChangedTrailPoint).
''' </summary>
Public Class FrmPuntiTrail

    Private Const COL_NOME As Integer = 0
    Private Const COL_PARTE As Integer = 1
    Private Const COL_VARIANTE As Integer = 2
    Private Const COL_CORRETTO As Integer = 3
    Private Const COL_RANGE As Integer = 4
    Private Const COL_ATEMPO As Integer = 5
    Private Const COL_ANNULLATO As Integer = 6
    Private Const COL_START As Integer = 7
    Private Const COL_TOE As Integer = 8
    Private Const COL_CODICE As Integer = 9
    Private Const COL_A As Integer = 10
    Private Shared ReadOnly Risposte As String() = {"A", "B", "C", "D", "E", "F", "Z"}

    ''' <summary>
    ''' The points behind the grid rows, row r holding Punti(r - 1).
    ''' </summary>
    Private Punti As New List(Of DatiPuntoPercorsoTrail)
    Private Attuale As DatiPercorso

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmPuntiTrail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each per As DatiPercorso In Gara.Percorsi.Values
            cmbPercorso.Items.Add(per)
        Next
        If cmbPercorso.Items.Count > 0 Then cmbPercorso.SelectedIndex = 0 Else Carica(Nothing)
    End Sub

    Private Sub cmbPercorso_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbPercorso.SelectedIndexChanged
        Salva()
        Carica(TryCast(cmbPercorso.SelectedItem, DatiPercorso))
    End Sub

    Private Sub Carica(per As DatiPercorso)
        Attuale = per
        Punti.Clear()
        If per IsNot Nothing Then Punti.AddRange(per.PuntiTrail)
        Grid.Redim(1, COL_A + Risposte.Length)
        Grid.FixedRows = 1
        Dim titoli = New String() {LM.T("N°"), LM.T("Parte"), LM.T("Variante"), LM.T("Corretto"), LM.T("Risposte"), LM.T("A tempo"), LM.T("Annullato"), LM.T("Punto Start"), LM.T("Toe"), LM.T("Cod. Variante")}
        For c As Integer = 0 To titoli.Length - 1
            Grid(0, c) = New SourceGrid.Cells.ColumnHeader(titoli(c))
            Grid.Columns(c).Width = 70
        Next
        For i As Integer = 0 To Risposte.Length - 1
            Grid(0, COL_A + i) = New SourceGrid.Cells.ColumnHeader(Risposte(i))
            Grid.Columns(COL_A + i).Width = 40
        Next
        For Each p As DatiPuntoPercorsoTrail In Punti
            AggiungiRiga(p)
        Next
        AdjustNames()
    End Sub

    Private Sub AggiungiRiga(p As DatiPuntoPercorsoTrail)
        Dim r As Integer = Grid.RowsCount
        Grid.Rows.Insert(r)
        Dim nome As New SourceGrid.Cells.Cell(p.Nome, GetType(String))
        nome.Editor.EnableEdit = False
        Grid(r, COL_NOME) = nome
        Grid(r, COL_PARTE) = New SourceGrid.Cells.Cell(p.Parte, GetType(Integer))
        Dim variante As New SourceGrid.Cells.CheckBox("", p.Variante)
        variante.AddController(New ValueChangedTrailPoint(Me))
        Grid(r, COL_VARIANTE) = variante
        Grid(r, COL_CORRETTO) = New SourceGrid.Cells.Cell(p.Corretto, New SourceGrid.Cells.Editors.ComboBox(GetType(String), Risposte, True))
        Grid(r, COL_RANGE) = New SourceGrid.Cells.Cell(p.Range, GridEditors.Instance.CreaEditorTrailRange())
        Grid(r, COL_ATEMPO) = New SourceGrid.Cells.CheckBox("", p.ATempo)
        Grid(r, COL_ANNULLATO) = New SourceGrid.Cells.CheckBox("", p.Annullato)
        Grid(r, COL_START) = New SourceGrid.Cells.Cell(p.PuntoStart, GetType(Integer))
        Grid(r, COL_TOE) = New SourceGrid.Cells.Cell(p.Toe, GetType(Integer))
        Dim codice As New SourceGrid.Cells.Cell(p.CodiceVariante, GetType(String))
        codice.AddController(New ValueChangedTrailPoint(Me))
        Grid(r, COL_CODICE) = codice
        Dim codici = New Integer() {p.A, p.B, p.C, p.D, p.E, p.F, p.Z}
        For i As Integer = 0 To codici.Length - 1
            Grid(r, COL_A + i) = New SourceGrid.Cells.Cell(codici(i), GetType(Integer))
        Next
    End Sub

    ''' <summary>
    ''' Numbers the points: an ordinary point, and a variant coded "a", open a new number; the other
    ''' variants share the number of the group before them and add their code (3a, 3b).
    ''' </summary>
    Friend Sub AdjustNames()
        Dim n As Integer = 0
        For r As Integer = 1 To Grid.RowsCount - 1
            Dim variante As Boolean = CBool(Grid(r, COL_VARIANTE).Value)
            Dim codice As String = If(CStr(Grid(r, COL_CODICE).Value), "")
            If Not variante OrElse n = 0 OrElse codice.ToLowerInvariant() = "a" Then n += 1
            Grid(r, COL_NOME).Value = If(variante, n.ToString() & codice, n.ToString())
        Next
        Grid.Refresh()
    End Sub

    ''' <summary>
    ''' Checks the variant code typed on point index: one letter, kept lower case since athletes'
    ''' variant letters are matched lower case. A code makes the point a variant. False (the code
    ''' cleared) when it is not a letter.
    ''' </summary>
    Friend Function ImpostaNomeVariante(ByVal index As Integer) As Boolean
        Dim r As Integer = index + 1
        Dim codice As String = If(CStr(Grid(r, COL_CODICE).Value), "").Trim().ToLowerInvariant()
        If codice.Length > 1 OrElse (codice.Length = 1 AndAlso Not Char.IsLetter(codice(0))) Then
            Grid(r, COL_CODICE).Value = ""
            MessageBox.Show(LM.T("Il codice variante deve essere una lettera."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Grid(r, COL_CODICE).Value = codice
        If codice <> "" Then Grid(r, COL_VARIANTE).Value = True
        Return True
    End Function

    ''' <summary>
    ''' Writes the grid back into the points and the points, in grid order, into the course.
    ''' </summary>
    Private Sub Salva()
        If Attuale Is Nothing Then Exit Sub
        For r As Integer = 1 To Grid.RowsCount - 1
            Dim p = Punti(r - 1)
            p.Nome = CStr(Grid(r, COL_NOME).Value)
            p.Parte = CInt(Grid(r, COL_PARTE).Value)
            p.Variante = CBool(Grid(r, COL_VARIANTE).Value)
            p.Corretto = CStr(Grid(r, COL_CORRETTO).Value)
            p.Range = CType(Grid(r, COL_RANGE).Value, TrailRange)
            p.ATempo = CBool(Grid(r, COL_ATEMPO).Value)
            p.Annullato = CBool(Grid(r, COL_ANNULLATO).Value)
            p.PuntoStart = CInt(Grid(r, COL_START).Value)
            p.Toe = CInt(Grid(r, COL_TOE).Value)
            p.CodiceVariante = CStr(Grid(r, COL_CODICE).Value)
            p.A = CInt(Grid(r, COL_A).Value)
            p.B = CInt(Grid(r, COL_A + 1).Value)
            p.C = CInt(Grid(r, COL_A + 2).Value)
            p.D = CInt(Grid(r, COL_A + 3).Value)
            p.E = CInt(Grid(r, COL_A + 4).Value)
            p.F = CInt(Grid(r, COL_A + 5).Value)
            p.Z = CInt(Grid(r, COL_A + 6).Value)
        Next
        Attuale.PuntiTrail.Clear()
        Attuale.PuntiTrail.AddRange(Punti)
    End Sub

    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        If Attuale Is Nothing Then Exit Sub
        Dim p As New DatiPuntoPercorsoTrail
        Punti.Add(p)
        AggiungiRiga(p)
        AdjustNames()
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        Dim r As Integer = Grid.Selection.ActivePosition.Row
        If r < 1 OrElse r >= Grid.RowsCount Then Exit Sub
        Punti.RemoveAt(r - 1)
        Grid.Rows.Remove(r)
        AdjustNames()
    End Sub

    Private Sub cmdTempi_Click(sender As Object, e As EventArgs) Handles cmdTempi.Click
        Dim f As New FrmTempiTrail
        f.ShowDialog()
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Salva()
        frmMain.Instance.ModificaFile()
        DialogResult = DialogResult.OK
    End Sub

End Class
