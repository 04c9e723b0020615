Imports SourceGrid

Public Class ValueChangedMREvent
    Inherits ValueChangedEvent
    Public Sub New(grid As SourceGrid.DataGrid)
        MyBase.New(grid)
    End Sub

    Public Overrides Sub OnValueChanged(sender As SourceGrid.CellContext, e As EventArgs)
        Try
            Select Case sender.Position.Column
                Case 2
                    UpdateTessera(sender.Value.ToString)
                Case 3
                    UpdateVacante(sender.Value.ToString)
                ' VB Select Case does not fall through, so the rental columns 8 to 10 share one
                ' Case to run UpdateQuota. UpdateCategoria runs for every column.
                Case 8, 9, 10
                    UpdateQuota()
            End Select
            UpdateCategoria()
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
