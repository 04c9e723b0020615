Imports Evnovo.Windows
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums

''' <summary>
''' MDI document of frmMain: one description file (.ld3) with its points, courses and categories.
''' Double click edits an item, Canc deletes it; the File menu saves and prints it.
''' </summary>
Public Class frmDocument

    Public File As New FileSymbols
    Public FileModificato As Boolean = False
    Private Caricato As Boolean = False

    ''' <summary>
    ''' An empty name gives a new, unsaved document; otherwise the .ld3 file is read, and an error
    ''' while reading reaches the caller.
    ''' </summary>
    Public Sub New(fileName As String)
        InitializeComponent()
        If Not String.IsNullOrEmpty(fileName) Then
            File.ApriFile(fileName)
            File.NomeFile = fileName
        End If
    End Sub

    Private Sub frmDocument_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        frmMain.Instance.DocumentoAttivo = Me
        For Each t As TypeLista In [Enum].GetValues(GetType(TypeLista))
            CmbTipoLista.Items.Add(t)
        Next
        CmbTipoLista.SelectedItem = File.ListType
        TxtDescrizione.Text = File.Description
        Carica()
        Caricato = True
    End Sub

    Private Sub frmDocument_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        frmMain.Instance.DocumentoAttivo = Me
    End Sub

    Private Sub frmDocument_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing OrElse Not FileModificato Then Return
        Select Case MessageBox.Show(LM.T("Il file '{0}' è stato modificato. Salvare le modifiche?", File.NomeFile), LM.T("Chiudi"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                frmMain.Instance.Salva(Me, False)
                e.Cancel = FileModificato
            Case DialogResult.Cancel
                e.Cancel = True
        End Select
    End Sub

    Private Sub frmDocument_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If frmMain.Instance.DocumentoAttivo Is Me Then frmMain.Instance.DocumentoAttivo = Nothing
    End Sub

    ''' <summary>Fills the three lists again and shows the file name in the title.</summary>
    Public Sub Carica()
        lstPunti.Items.Clear()
        lstPunti.Items.AddRange(File.Points.ToArray())
        lstPercorsi.Items.Clear()
        lstPercorsi.Items.AddRange(File.Courses.ToArray())
        lstCategorie.Items.Clear()
        lstCategorie.Items.AddRange(File.Classes.ToArray())
        Text = If(String.IsNullOrEmpty(File.NomeFile), LM.T("Nuovo documento"), IO.Path.GetFileName(File.NomeFile)) & If(FileModificato, " *", "")
    End Sub

    Private Sub Modificato()
        FileModificato = True
        Carica()
    End Sub

    Private Sub TxtDescrizione_TextChanged(sender As Object, e As EventArgs) Handles TxtDescrizione.TextChanged
        File.Description = TxtDescrizione.Text
        If Caricato Then FileModificato = True
    End Sub

    Private Sub CmbTipoLista_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTipoLista.SelectedIndexChanged
        File.ListType = CType(CmbTipoLista.SelectedItem, TypeLista)
        If Caricato Then FileModificato = True
    End Sub

    Public Sub Salva(path As String)
        File.SalvaFile(path)
        File.NomeFile = path
        FileModificato = False
        Carica()
    End Sub

    Public Sub Stampa()
        Dim f As New FrmStampa(Me)
        f.ShowDialog()
    End Sub

    Public Sub ImportaOcad(path As String)
        Try
            ImportOcad.Instance.ImportaOcad(File, path)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
        Modificato()
    End Sub

    Public Sub ImportaPPen(path As String)
        Try
            ImportPPen.Instance.Importa(File, path)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
        Modificato()
    End Sub

    Public Sub CreaNuovoPunto()
        ModificaPunto(Nothing)
    End Sub

    Public Sub CreaNuovoPercorso()
        ModificaPercorso(Nothing)
    End Sub

    Public Sub CreaNuovoCategoria()
        ModificaCategoria(Nothing)
    End Sub

    ''' <summary>
    ''' Finish rows open the finish dialog, special rows the special instructions, the others the
    ''' point editor. A renamed point is renamed in the courses too.
    ''' </summary>
    Private Sub ModificaPunto(p As DatiPunto)
        If p IsNot Nothing AndAlso p.Type = TypePunto.Finish Then
            If New FrmArrivo(Me, p).ShowDialog(Me) = DialogResult.OK Then Modificato()
        ElseIf p IsNot Nothing AndAlso p.Type = TypePunto.Special Then
            cmdSpeciali.PerformClick()
        Else
            Dim vecchio As String = If(p Is Nothing, Nothing, p.Name)
            Dim f As New FrmPunti(Me, p)
            If f.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            If p Is Nothing Then File.Points.Add(f.Punto)
            For Each c As DatiPercorsoLista In File.Courses
                For i As Integer = 0 To c.Points.Count - 1
                    If vecchio IsNot Nothing AndAlso c.Points(i) = vecchio Then c.Points(i) = f.Punto.Name
                Next
            Next
            Modificato()
        End If
    End Sub

    Private Sub ModificaPercorso(c As DatiPercorsoLista)
        Dim f As New FrmPercorsi(Me, c)
        If f.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        If c Is Nothing Then File.Courses.Add(f.Percorso)
        Modificato()
    End Sub

    Private Sub ModificaCategoria(c As DatiCategoriaLista)
        Dim f As New FrmCategorie(Me, c)
        If f.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        If c Is Nothing Then File.Classes.Add(f.Categoria)
        Modificato()
    End Sub

    Private Sub lstPunti_DoubleClick(sender As Object, e As EventArgs) Handles lstPunti.DoubleClick
        If lstPunti.SelectedItem IsNot Nothing Then ModificaPunto(CType(lstPunti.SelectedItem, DatiPunto))
    End Sub

    Private Sub lstPercorsi_DoubleClick(sender As Object, e As EventArgs) Handles lstPercorsi.DoubleClick
        If lstPercorsi.SelectedItem IsNot Nothing Then ModificaPercorso(CType(lstPercorsi.SelectedItem, DatiPercorsoLista))
    End Sub

    Private Sub lstCategorie_DoubleClick(sender As Object, e As EventArgs) Handles lstCategorie.DoubleClick
        If lstCategorie.SelectedItem IsNot Nothing Then ModificaCategoria(CType(lstCategorie.SelectedItem, DatiCategoriaLista))
    End Sub

    Private Sub Liste_KeyDown(sender As Object, e As KeyEventArgs) Handles lstPunti.KeyDown, lstPercorsi.KeyDown, lstCategorie.KeyDown
        Dim lst As ListBox = CType(sender, ListBox)
        If e.KeyCode <> Keys.Delete OrElse lst.SelectedItem Is Nothing Then Return
        If MessageBox.Show(LM.T("Cancellare '{0}'?", lst.SelectedItem.ToString().Trim()), LM.T("Cancella"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Return
        File.Points.Remove(TryCast(lst.SelectedItem, DatiPunto))
        File.Courses.Remove(TryCast(lst.SelectedItem, DatiPercorsoLista))
        File.Classes.Remove(TryCast(lst.SelectedItem, DatiCategoriaLista))
        Modificato()
    End Sub

    Private Sub cmdArrivo_Click(sender As Object, e As EventArgs) Handles cmdArrivo.Click
        If New FrmArrivo(Me, Nothing).ShowDialog(Me) = DialogResult.OK Then Modificato()
    End Sub

    Private Sub cmdSpeciali_Click(sender As Object, e As EventArgs) Handles cmdSpeciali.Click
        If New FrmSpeciali(Me).ShowDialog(Me) = DialogResult.OK Then Modificato()
    End Sub

    Private Sub cmdLocali_Click(sender As Object, e As EventArgs) Handles cmdLocali.Click
        Dim f As New FrmLocali
        f.ShowDialog(Me)
    End Sub

End Class
