''' <summary>
''' A string-cell editor made of a text box and a button, with typing turned off; Control_DialogOpen
''' shows an open-file dialog seeded with the cell value and stores the chosen path on OK.
''' </summary>
Public Class EditorDisableDialog
    Inherits SourceGrid.Cells.Editors.TextBoxButton

    Public Sub New()
        MyBase.New(GetType(String))
        EnableEdit = False
    End Sub

    Private Sub Control_DialogOpen(ByVal sender As Object, ByVal e As EventArgs)
        Using form As New OpenFileDialog
            form.FileName = CType(Control.Value, String)
            If form.ShowDialog(EditCellContext.Grid) = DialogResult.OK Then
                Control.Value = form.FileName
            End If
        End Using
    End Sub
End Class
