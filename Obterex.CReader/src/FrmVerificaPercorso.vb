''' <summary>
''' Training check (FileGara.Allenamento): shows the course the last card fits, or KO, with its time;
''' CheckAllenamento updates it on every reading.
''' </summary>
Friend Class FrmVerificaPercorso

    Private Sub FrmVerificaPercorso_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Public Sub UpdatePercorso(ok As Boolean, percorso As String, tempo As String)
        lblPercorso.Text = percorso
        lblPercorso.ForeColor = If(ok, Color.DarkGreen, Color.Red)
        lblTempo.Text = tempo
    End Sub

End Class
