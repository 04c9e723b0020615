' Lets the user edit the group number of each society in the current race through a grid. LoadGrid
' asks the race to pick up new societies, copies the race's society dictionary values into a local
' list and binds that list read-only for rows, so cell edits change the list items directly. On
' closing, the dictionary is rebuilt from the list and the project is flagged to save the main
' race. The delete button asks the race to remove societies, then reloads the grid.
Imports SourceGrid.Cells.Editors
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports SourceGrid.Cells
Imports SourceGrid

Public Class frmGruppiSocieta
    Dim List As New List(Of DatiSocietaMD)
    Dim BindingList As DevAge.ComponentModel.BoundList(Of DatiSocietaMD)

    Private ReadOnly Property Gara() As DatiGara
        Get
            Gara = MyEngine.Instance.Progetto.Gara
        End Get
    End Property

    Private Sub LoadGrid()

        ' Clearing first keeps repeated reloads from duplicating rows.
        List.Clear()
        Gara.GruppiGrigliaCercaNuoveSocieta()
        List.AddRange(Gara.GruppiSocieta.Values)
        BindingList = New DevAge.ComponentModel.BoundList(Of DatiSocietaMD)(List)

        BindingList.AllowNew = False
        BindingList.AllowDelete = False
        BindingList.AllowSort = False

        Griglia.Columns.Clear()

        Dim col As ColumnInfo
        Dim TextEditor As New SourceGrid.Cells.Editors.TextBox(GetType(String))
        TextEditor.EnableEdit = False
        col = Griglia.Columns.Add("NomeCompleto", LM.T("Società"), TextEditor)
        col.Width = 300

        ' Group values are limited to 0 to 100 in steps of 1.
        Dim edit As New SourceGrid.Cells.Editors.NumericUpDown(GetType(Integer), 100, 0, 1)
        col = Griglia.Columns.Add("Gruppo", LM.T("Gruppo"), edit)
        col.Width = 80

        Griglia.DataSource = BindingList

    End Sub
    Private Sub AbbuoniClick(ByVal sender As SourceGrid.CellContext, ByVal e As EventArgs)
        Dim s As DatiSocietaMD
        s = List(sender.Position.Row - 1)

        If Not s Is Nothing Then
            Dim frm As New frmSocietaAbbuoni(s)
            frm.ShowDialog()
        End If

    End Sub
    Private Sub frmGruppiSocieta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        LM.Translate(Me)
        Gara.GruppiGrigliaCercaNuoveSocieta()
        LoadGrid()

    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Sub frmGruppiSocieta_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing before refilling drops any society that is no longer in the list; duplicate
        ' keys keep the last item.
        Gara.GruppiSocieta.Clear()
        For Each de In List
            Gara.GruppiSocieta.Item(de.Key) = de
        Next

        MyEngine.Instance.Progetto.SalvaGaraMain = True

    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1135")

    End Sub

    Private Sub cmdCancellaSocieta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancellaSocieta.Click
        Gara.GruppiGrigliaRimuoviSocieta()
        LoadGrid()
    End Sub
End Class
