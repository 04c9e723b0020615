Imports Obterex.Engine.Dati

''' <summary>
''' Start schema: one row per start minute and one column per course, each cell naming who
''' starts there. A cell with more than one entry (two starts on a course in the same minute) is
''' marked. Before the grids exist the schema follows the category settings (start, interval,
''' entries and vacancies); with ShowAtleti it shows the athletes at their start times.
''' </summary>
Public Class frmSchemaGriglia

    ''' <summary>
    ''' Shows the athletes of the grids already built instead of the slots the settings give.
    ''' </summary>
    Public ShowAtleti As Boolean

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub frmSchemaGriglia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Carica()
    End Sub

    Private Shared Function Ora(minuti As Integer) As String
        Return String.Format("{0:D2}:{1:D2}", minuti \ 60, minuti Mod 60)
    End Function

    Private Shared Sub Aggiungi(schema As SortedDictionary(Of Integer, Dictionary(Of Integer, List(Of String))), minuto As Integer, percorso As Integer, nome As String)
        If Not schema.ContainsKey(minuto) Then schema(minuto) = New Dictionary(Of Integer, List(Of String))
        If Not schema(minuto).ContainsKey(percorso) Then schema(minuto)(percorso) = New List(Of String)
        schema(minuto)(percorso).Add(nome)
    End Sub

    ''' <summary>
    ''' Rebuilds the three grids from the race. Every cell is filled, empty ones with "", since the
    ''' print reads each row up to its first missing cell.
    ''' </summary>
    Public Sub Carica()
        Dim percorsi As New List(Of DatiPercorso)(Gara.Percorsi.Values)
        Dim schema As New SortedDictionary(Of Integer, Dictionary(Of Integer, List(Of String)))
        If ShowAtleti Then
            For Each at As DatiAtleta In Gara.Atleti.Values
                Dim p = percorsi.IndexOf(Gara.GetPercorso(at))
                If p >= 0 Then Aggiungi(schema, CInt(Math.Floor(at.TempoPartenza.TotalMinutes)), p, at.GetNome())
            Next
        Else
            For Each cat As DatiCategoria In Gara.Categorie.Values
                Dim p = percorsi.IndexOf(Gara.GetPercorso(cat))
                If p < 0 Then Continue For
                For k As Integer = 0 To Gara.GetAtletiIscritti(cat) + cat.Vacanti + cat.VacantiFine - 1
                    Aggiungi(schema, cat.Ora * 60 + cat.Min + k * cat.Intervallo, p, cat.Nome)
                Next
            Next
        End If

        Dim conflitto As New SourceGrid.Cells.Views.Cell With {.BackColor = Color.LightCoral}
        Grid.Redim(schema.Count + 1, percorsi.Count + 1)
        Grid.FixedRows = 1
        Grid(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Ora"))
        Grid.Columns(0).Width = 50
        For c As Integer = 0 To percorsi.Count - 1
            Grid(0, c + 1) = New SourceGrid.Cells.ColumnHeader(percorsi(c).Nome)
            Grid.Columns(c + 1).Width = 100
        Next
        Dim r As Integer = 1
        For Each minuto As Integer In schema.Keys
            Grid(r, 0) = New SourceGrid.Cells.Cell(Ora(minuto))
            For c As Integer = 0 To percorsi.Count - 1
                Dim nomi As List(Of String) = Nothing
                schema(minuto).TryGetValue(c, nomi)
                Grid(r, c + 1) = New SourceGrid.Cells.Cell(If(nomi Is Nothing, "", String.Join(", ", nomi.ToArray())))
                If nomi IsNot Nothing AndAlso nomi.Count > 1 Then Grid(r, c + 1).View = conflitto
            Next
            r += 1
        Next

        GridPercorsi.Redim(percorsi.Count + 1, 2)
        GridPercorsi.FixedRows = 1
        GridPercorsi(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Percorso"))
        GridPercorsi(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Atleti"))
        For i As Integer = 0 To percorsi.Count - 1
            GridPercorsi(i + 1, 0) = New SourceGrid.Cells.Cell(percorsi(i).Nome)
            GridPercorsi(i + 1, 1) = New SourceGrid.Cells.Cell(Gara.GetCountAtleti(percorsi(i)))
        Next

        Dim categorie As New List(Of DatiCategoria)(Gara.Categorie.Values)
        GridCategorie.Redim(categorie.Count + 1, 3)
        GridCategorie.FixedRows = 1
        GridCategorie(0, 0) = New SourceGrid.Cells.ColumnHeader(LM.T("Categoria"))
        GridCategorie(0, 1) = New SourceGrid.Cells.ColumnHeader(LM.T("Partenza"))
        GridCategorie(0, 2) = New SourceGrid.Cells.ColumnHeader(LM.T("Atleti"))
        For i As Integer = 0 To categorie.Count - 1
            GridCategorie(i + 1, 0) = New SourceGrid.Cells.Cell(categorie(i).Nome)
            GridCategorie(i + 1, 1) = New SourceGrid.Cells.Cell(Ora(categorie(i).Ora * 60 + categorie(i).Min))
            GridCategorie(i + 1, 2) = New SourceGrid.Cells.Cell(Gara.GetAtletiIscritti(categorie(i)))
        Next
        Grid.Refresh()
        GridPercorsi.Refresh()
        GridCategorie.Refresh()
    End Sub

    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click
        Dim prefisso As String = "Stampa"
        Dim estensione As String = "pdf"
        Dim file As String = Exp.GetFreeFile(prefisso, estensione)
        If ExpPDF.Instance.StampaSchemaGriglia(file, Grid, GridPercorsi, GridCategorie) Then
            OpenLink(file)
        Else
            MessageBox.Show(LM.T("Impossibile creare il file di stampa pdf."), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
