''' <summary>
''' Licence acceptance asked by Module1.Main while the option VisualizzaLicenza33 is set: only
''' Accetto sets BlnAccettaLicenza, anything else ends the program.
''' </summary>
Friend Class frmLicenza
    Inherits System.Windows.Forms.Form

    Private Sub cmdAccetto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccetto.Click
        BlnAccettaLicenza = True
        Me.Close()
    End Sub

    Private Sub CmdNonAccetto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNonAccetto.Click
        Me.Close()
    End Sub

    Private Sub frmLicenza_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
    End Sub
End Class
