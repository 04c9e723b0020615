''' <summary>
''' A form whose only code runs on load and passes the form itself to LM.Translate.
''' </summary>
Public Class frmCategorieFiso

    Private Sub frmCategorieFiso_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

End Class
