''' <summary>
''' Yes/No dialog: each button sets DialogResult, which closes a form shown with ShowDialog and
''' hands the choice back to the caller; labels are translated on load.
''' </summary>
Public Class frmRingraziamenti

    Private Sub frmRingraziamenti_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub cmdSi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSi.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
    End Sub

    Private Sub cmdNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNo.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
    End Sub
End Class
