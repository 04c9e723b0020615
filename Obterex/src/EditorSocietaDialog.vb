''' <summary>
''' A string-cell editor whose button opens FrmSelezionaSocieta; on OK the cell becomes the nation
''' code, a hyphen and the society code padded to four digits, e.g. codes X and 42 give "X-0042".
''' </summary>
Public Class EditorSocietaDialog
    Inherits SourceGrid.Cells.Editors.TextBoxButton

    Public Sub New()
        MyBase.New(GetType(String))
        AddHandler MyBase.Control.DialogOpen, AddressOf Control_DialogOpen
    End Sub

    Private Sub Control_DialogOpen(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As New FrmSelezionaSocieta
        If f.ShowDialog = DialogResult.OK Then
            Control.Value = String.Format("{0}-{1:D4}", f.Nazione.Codice, f.Societa.Codice)
        End If
    End Sub
End Class
