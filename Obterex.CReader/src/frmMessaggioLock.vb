''' <summary>
''' A form whose only load-time step is passing itself to LM.Translate.
''' </summary>
Public Class frmMessaggioLock

    Private Sub frmMessaggioLock_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)

    End Sub
End Class
