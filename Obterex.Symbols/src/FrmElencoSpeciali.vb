''' <summary>
''' List of the special instructions that FrmSpeciali opens for one of its rows: the chosen symbol
''' goes to the owner's IntSimbolo, which VisualizzaSimbolo then shows in that row.
''' </summary>
Friend Class FrmElencoSpeciali

    Private Sub FrmElencoSpeciali_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        If flpSimboli.Controls.Count > 0 Then Return
        For Each s As TypeIstruzioniSpeciali In [Enum].GetValues(GetType(TypeIstruzioniSpeciali))
            Dim b As New Button With {.Size = New Size(360, 44), .Tag = s, .Text = LM.T(s.ToString()),
                .Image = CType(My.Resources.ResourceManager.GetObject("bmp" & CInt(s).ToString()), Image),
                .ImageAlign = ContentAlignment.MiddleLeft, .TextAlign = ContentAlignment.MiddleRight}
            AddHandler b.Click, AddressOf Simbolo_Click
            flpSimboli.Controls.Add(b)
        Next
    End Sub

    Private Sub Simbolo_Click(sender As Object, e As EventArgs)
        Dim f As FrmSpeciali = CType(Owner, FrmSpeciali)
        f.IntSimbolo = CShort(CType(sender, Button).Tag)
        f.VisualizzaSimbolo()
        Close()
    End Sub

End Class
