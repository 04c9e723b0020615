''' <summary>
''' Help › Informazioni su: the start screen's name, version and copyright, as a dialog with Ok.
''' </summary>
Friend Class frmAbout
    Inherits frmSplash

    Public Sub New()
        Dim cmdOk As New Button With {.Name = "cmdOk", .Text = "Ok", .DialogResult = System.Windows.Forms.DialogResult.OK}
        ClientSize = New Size(ClientSize.Width, ClientSize.Height + 32)
        cmdOk.SetBounds((ClientSize.Width - 75) \ 2, ClientSize.Height - 33, 75, 23)
        Controls.Add(cmdOk)
        AcceptButton = cmdOk
        ControlBox = True
        StartPosition = FormStartPosition.CenterParent
    End Sub

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = LM.T("Informazioni su {0}", My.Application.Info.Title)
    End Sub

End Class
