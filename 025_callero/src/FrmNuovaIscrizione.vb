Imports Obterex.Engine.Dati

''' <summary>
''' Entry of a runner on a trial course: the card is one of the race's trial cards, so the runner
''' is asked for surname, name, phone and mail. Ok gives Dati, a new trial entry of the category.
''' </summary>
Friend Class FrmNuovaIscrizione
    Inherits Form

    Private ReadOnly campi(3) As TextBox
    Private ReadOnly categoria As String
    Public Dati As DatiScarico

    Public Sub New(categoria As String)
        Me.categoria = categoria
        Text = LM.T("Nuova iscrizione") & " - " & categoria
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MaximizeBox = False
        MinimizeBox = False
        ClientSize = New Size(330, 170)
        Dim etichette() As String = {"Cognome", "Nome", "Telefono", "Mail"}
        For i As Integer = 0 To 3
            Controls.Add(New Label With {.Text = LM.T(etichette(i)), .Location = New Point(10, 13 + i * 28), .AutoSize = True})
            campi(i) = New TextBox With {.Name = "txt" & etichette(i), .Location = New Point(100, 10 + i * 28), .Width = 220}
            Controls.Add(campi(i))
        Next
        Dim ok As New Button With {.Name = "cmdOk", .Text = LM.T("Ok"), .Location = New Point(164, 135)}
        Dim annulla As New Button With {.Name = "cmdAnnulla", .Text = LM.T("Annulla"), .Location = New Point(245, 135), .DialogResult = DialogResult.Cancel}
        AddHandler ok.Click, AddressOf cmdOk_Click
        Controls.AddRange({ok, annulla})
        AcceptButton = ok
        CancelButton = annulla
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs)
        If Trim(campi(0).Text) = "" Then
            MessageBox.Show(LM.T("Inserire il cognome."), Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dati = New DatiScarico With {.Cognome = Trim(campi(0).Text), .Nome = Trim(campi(1).Text), .Telefono = Trim(campi(2).Text), .Mail = Trim(campi(3).Text), .Categoria = categoria}
        DialogResult = DialogResult.OK
    End Sub
End Class
