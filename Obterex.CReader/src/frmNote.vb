' Lets the user rate an athlete from one to five stars, write a note, and append both as a
' semicolon-separated row to a CSV file named after the given file. The same CSV can be read back
' and exported to PDF. Load fills the star list in on-screen order, the click handler derives
' Level from a button's position in that list, and Save writes Level with the athlete's fields.
Imports System.IO
Imports Obterex.Engine
Public Class frmNote
    ''' <summary>
    ''' Star buttons in order; a button's index plus one is the priority level, so the click handler
    ''' depends on the order set in Load.
    ''' </summary>
    Private Stelle As New List(Of Button)
    ''' <summary>
    ''' Starts at 1 to match the first star shown lit when the form loads.
    ''' </summary>
    Private Level As Integer = 1
    Public DatiAtleta As Engine.Dati.DatiAtleta
    Public File As String

    Sub New(ByVal atleta As Engine.Dati.DatiAtleta, ByVal file As String)
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        DatiAtleta = atleta
        ' Notes always go to a .csv beside the given file, e.g. race.xml becomes race.csv.
        Me.File = IO.Path.ChangeExtension(file, "csv")
        If atleta Is Nothing = False Then
            lblNome.Text = String.Format("{0} - {1}", atleta.Pettorale, atleta.GetNome.ToUpper)
        End If
    End Sub

    Private Sub frmNote_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Stelle.Add(Me.cmdStella1)
        Stelle.Add(Me.cmdStella2)
        Stelle.Add(Me.cmdStella3)
        Stelle.Add(Me.cmdStella4)
        Stelle.Add(Me.cmdStella5)
        cmdStella1.ImageIndex = 1
    End Sub

    Private Sub cmdStella_Click(sender As Object, e As EventArgs) Handles cmdStella5.Click, cmdStella4.Click, cmdStella3.Click, cmdStella2.Click, cmdStella1.Click
        Dim b As Button = sender
        If b Is Nothing Then Exit Sub
        ' Example: clicking the third star gives index 2 and Level 3, lights stars 0 to 2 (image
        ' 1) and dims stars 3 and 4 (image 0).
        Dim i As Integer = Stelle.IndexOf(b)
        Level = i + 1
        For j As Integer = 0 To i
            Stelle(j).ImageIndex = 1
        Next
        For n As Integer = i + 1 To 4
            Stelle(n).ImageIndex = 0
        Next
    End Sub

    Private Sub cmdAnnulla_Click(sender As Object, e As EventArgs) Handles cmdAnnulla.Click
        Close()
    End Sub

    Private Sub cmdSalva_Click(sender As Object, e As EventArgs) Handles cmdSalva.Click
        Save()
        Close()
    End Sub

    Private Sub Save()
        ' Without an athlete nothing is written and the dialog just closes.
        If DatiAtleta Is Nothing Then
            Close()
            Exit Sub
        End If
        Try
            ' Checked before opening the writer, because append mode creates the file, so the
            ' header is written only once.
            Dim f As Boolean = IO.File.Exists(Me.File)
            Using sw As New StreamWriter(Me.File, True)
                If f = False Then sw.WriteLine("Priority;Bib;Code;Iof;Name;Team;Date;Card1;Card2;Note")
                ' Semicolons are removed from the name and team so they cannot add extra columns.
                sw.WriteLine(String.Format("{0};{1};{2};{3};{4};{5};{6};{7};{8};{9}", Level, DatiAtleta.Pettorale,
                                           DatiAtleta.Tessera, DatiAtleta.WRE,
                                           DatiAtleta.GetNome.Replace(";", ""), DatiAtleta.GetNomeSocieta.Replace(";", ""),
                                           DatiAtleta.Data.ToString("dd/MM/yyyy"),
                                           DatiAtleta.CalleRo, DatiAtleta.CalleRo2, txtNote.Text))

            End Using
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, "", ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
        Close()
    End Sub

    Private Sub cmdPdf_Click(sender As Object, e As EventArgs) Handles cmdPdf.Click
        If IO.File.Exists(Me.File) = False Then
            MessageBox.Show(LM.T("Lista note vuota."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Try
            Dim l As New List(Of NoteData)
            Using sr As New StreamReader(Me.File)
                ' Every non-empty line, the header row included, is passed to NoteData.LoadRow.
                While sr.EndOfStream = False
                    Dim r As String = sr.ReadLine
                    If String.IsNullOrEmpty(r) = False Then
                        Dim nt As New NoteData
                        nt.LoadRow(r)
                        l.Add(nt)
                    End If
                End While
            End Using
            Dim pdf As String = Path.ChangeExtension(Me.File, "pdf")
            Dim exp As New ExpPDF
            ' The PDF goes beside the CSV and opens in the default viewer only when the export
            ' reports success.
            If exp.ExpPDFNote(pdf, l) Then
                Process.Start(pdf)
            End If
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, "", ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
    End Sub
End Class
