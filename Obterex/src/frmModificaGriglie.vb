' Shows the current race's athletes in a grid, filtered by category, and lets the start time be
' edited. On load the grid is built once and bound to a BoundList over AtletiList. The category
' combo is then filled with a translated "all" entry followed by each category. Each category
' change clears and refills that same list in grid-time order and rebinds it. Closing the form
' always calls ModificaFile on the main form.
Imports SourceGrid
Imports SourceGrid.Cells
Imports SourceGrid.Cells.Controllers
Imports SourceGrid.Cells.Views
Imports SourceGrid.Cells.Editors
Imports SourceGrid.Cells.Models

Imports Obterex.Engine
Imports Obterex.Engine.Dati

Imports System.ComponentModel
Imports DevAge
Imports DevAge.ComponentModel

Public Class frmModificaGriglie

    ''' <summary>
    ''' Read from the engine instance on every access, so it follows whichever race is currently
    ''' loaded.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    ''' <summary>
    ''' The BoundList wraps this exact instance, so refills must go through Clear and AddRange;
    ''' assigning a new list here would leave the binding on the old one.
    ''' </summary>
    Private AtletiList As New List(Of DatiAtleta)

    Private AtletiBindingList As BoundList(Of DatiAtleta)

    Public Sub New(Optional ByVal sololettura As Boolean = False)
        InitializeComponent()
        ' Read-only mode switches the grid to column selection and hides the schema button.
        If sololettura Then
            GridAtleti.SelectionMode = SourceGrid.GridSelectionMode.Column
            cmdSchema.Visible = False
        End If
    End Sub

    Private Sub frmModificaGriglie_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        LoadGridAtleti()

        cmbCategoria.Items.Add(LM.T("TUTTE"))

        For Each cat As DatiCategoria In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next

        ' Setting index 0 raises SelectedIndexChanged, which fills the grid with all athletes, so
        ' LoadGridAtleti must already have run.
        cmbCategoria.SelectedIndex = 0
    End Sub

    Private Sub LoadGridAtleti()
        ' With EnableEdit off, these editors leave the number and text columns display-only.
        Dim intEditor As New SourceGrid.Cells.Editors.TextBox(GetType(Int32))
        intEditor.EnableEdit = False

        Dim stringEditor As New SourceGrid.Cells.Editors.TextBox(GetType(System.String))
        stringEditor.EnableEdit = False

        ' The BoundList wraps AtletiList itself; after each refill of that list the grid is bound
        ' to it again, so its rows follow the list.
        AtletiBindingList = New BoundList(Of DatiAtleta)(AtletiList)
        AtletiBindingList.AllowDelete = False
        AtletiBindingList.AllowEdit = True
        AtletiBindingList.AllowNew = False

        ' Sorting stays off so the grid keeps the order set by the category handler.
        AtletiBindingList.AllowSort = False

        GridAtleti.Columns.Add("Pettorale", LM.T("Pett."), intEditor).Width = 60
        GridAtleti.Columns.Add("NomeCompleto", LM.T("Nome"), stringEditor).Width = 150
        GridAtleti.Columns.Add("CodiceSocieta", LM.T("Cod."), intEditor).Width = 60
        GridAtleti.Columns.Add("Societa", LM.T("Società"), stringEditor).Width = 100
        ' The only column whose editor is left editable; it binds to TempoPartenzaEditor.
        GridAtleti.Columns.Add("TempoPartenzaEditor", LM.T("Partenza"), New SourceGrid.Cells.Editors.TimePicker).Width = 80

        GridAtleti.DataSource = AtletiBindingList

    End Sub

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub

    Private Sub cmbCategoria_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbCategoria.SelectedIndexChanged
        AtletiList.Clear()

        If cmbCategoria.SelectedIndex >= 0 Then
            ' The first item is a plain translated string rather than a DatiCategoria, so it is
            ' recognised by its text.
            If cmbCategoria.Text = LM.T("TUTTE") Then
                AtletiList.AddRange(Gara.OrdinaTempiGriglia())
            Else
                Dim selectedAtleti As List(Of DatiAtleta) = Me.Gara.GetAtletiCategoria(cmbCategoria.SelectedItem)
                selectedAtleti.Sort(New Compare.OrdinaTempiGriglia)
                AtletiList.AddRange(selectedAtleti)
            End If
        End If

        ' Binding the same list again makes the grid rebuild its rows after the in-place refill.
        GridAtleti.DataSource = AtletiBindingList
        Me.Refresh()
    End Sub

    Private Sub RefreshGrid()

        ' Shrinking the width by one pixel and restoring it forces the grid to lay out again
        ' before repainting.
        Dim w As Integer = GridAtleti.Width

        GridAtleti.Width -= 1

        GridAtleti.Refresh()

        GridAtleti.Width = w

        GridAtleti.Refresh()

    End Sub

    Private Sub cmdSchema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSchema.Click
        Dim frmSchema As New frmSchemaGriglia

        frmSchema.ShowAtleti = True

        frmSchema.ShowDialog()

        ' ShowDialog does not dispose the form when it closes, so it is disposed here.
        frmSchema.Dispose()
    End Sub

    Private Sub frmModificaGriglie_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        frmMain.Instance.ModificaFile()
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' F1 opens the help file at topic ID "1034".
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1034")
    End Sub

End Class
