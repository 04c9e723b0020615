''' <summary>
''' Form whose load step only passes itself to LM.Translate.
''' </summary>
Public Class frmMessaggioLock

    Private Sub frmMessaggioLock_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
