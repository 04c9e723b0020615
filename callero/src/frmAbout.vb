''' <summary>
''' Help › Informazioni su: the program's name, version and copyright, with Ok.
''' </summary>
Friend Class frmAbout
    Inherits Form

    Public Sub New()
        Text = LM.T("Informazioni su {0}", "Obterex Si-Card")
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(320, 120)
        Dim testo As String = "Obterex Si-Card" & vbNewLine & LM.T("Versione {0}", Evnovo.Utils.Instance.GetVersion(GetType(frmAbout).Assembly)) & vbNewLine & Costanti.COPYRIGHT2().Trim()
        Dim ok As New Button With {.Name = "cmdOk", .Text = "Ok", .DialogResult = DialogResult.OK, .Location = New Point(122, 85)}
        Controls.Add(New Label With {.Name = "lblInfo", .Text = testo, .Location = New Point(10, 10), .Size = New Size(300, 65), .TextAlign = ContentAlignment.MiddleCenter})
        Controls.Add(ok)
        AcceptButton = ok
    End Sub
End Class
