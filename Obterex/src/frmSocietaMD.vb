Imports Obterex.Engine.Dati

''' <summary>
''' Multi-day → Società: the clubs of the multi-day event with their start-grid group; Abbuoni
''' edits the bonus points of the selected club for each day.
''' </summary>
Public Class frmSocietaMD
    Dim List As New List(Of DatiSocietaMD)

    Private ReadOnly Property Gara() As DatiMultiGara
        Get
            Return MyEngine.Instance.Progetto.GaraMain
        End Get
    End Property

    Private Sub LoadGrid()
        List.Clear()
        List.AddRange(Gara.ElencoSocieta.Values)
        Dim BindingList As New DevAge.ComponentModel.BoundList(Of DatiSocietaMD)(List)
        BindingList.AllowNew = False
        BindingList.AllowDelete = False
        BindingList.AllowSort = False

        Griglia.Columns.Clear()
        Dim TextEditor As New SourceGrid.Cells.Editors.TextBox(GetType(String))
        TextEditor.EnableEdit = False
        Griglia.Columns.Add("NomeCompleto", LM.T("Società"), TextEditor).Width = 300
        ' Group number is edited as an integer from 0 to 100 in steps of 1.
        Griglia.Columns.Add("Gruppo", LM.T("Gruppo"), New SourceGrid.Cells.Editors.NumericUpDown(GetType(Integer), 100, 0, 1)).Width = 80
        Griglia.DataSource = BindingList
    End Sub

    Private Sub frmSocietaMD_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Gara.CercaNuoveSocieta()
        LoadGrid()
    End Sub

    Private Sub cmdAbbuoni_Click(sender As Object, e As EventArgs) Handles cmdAbbuoni.Click
        Dim righe() As Object = Griglia.SelectedDataRows
        If righe.Length = 0 Then
            MessageBox.Show(LM.T("Selezionare una società."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Dim frm As New frmSocietaAbbuoni(CType(righe(0), DatiSocietaMD))
        frm.ShowDialog()
    End Sub

    Private Sub cmdCancellaSocieta_Click(sender As Object, e As EventArgs) Handles cmdCancellaSocieta.Click
        Gara.RimuoviSocieta()
        LoadGrid()
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Sub frmSocietaMD_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Groups and bonuses are edited on the clubs themselves; the event file is written on save.
        MyEngine.Instance.Progetto.SalvaGaraMain = True
    End Sub

End Class
