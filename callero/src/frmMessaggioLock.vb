''' <summary>
''' Message form that translates its own controls through LM when it loads.
''' </summary>
Public Class frmMessaggioLock

    Private Sub frmMessaggioLock_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

End Class
