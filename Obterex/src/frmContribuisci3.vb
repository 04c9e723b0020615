''' <summary>
''' Closable dialog that mirrors its checkbox into a public flag, which callers read after it
''' closes.
''' </summary>
Public Class frmContribuisci3

    Public NonMostrarePiu As Boolean = False
    Private Sub cmdChiudi_Click(sender As System.Object, e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Sub frmContribuisci3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub chkNonMostrarePiu_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkNonMostrarePiu.CheckedChanged
        ' Updated on every toggle, so unchecking sets it back to False.
        Me.NonMostrarePiu = chkNonMostrarePiu.Checked
    End Sub
End Class
