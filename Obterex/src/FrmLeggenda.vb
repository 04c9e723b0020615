''' <summary>
''' Legend of the Si-Card check screen: what the athlete colours of the tree and the control marks
''' of the punch lists stand for.
''' </summary>
Public Class FrmLeggenda

    Private Sub FrmLeggenda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lvLeggenda.Columns.Add("", 300)
        Voce(LM.T("Atleti"), Color.Black, True)
        Voce(LM.T("Verde: arrivato"), Color.Green)
        Voce(LM.T("Giallo: scarico da controllare"), Color.DarkGoldenrod)
        Voce(LM.T("Grigio: iscritto, fuori tempo massimo, disperso"), Color.Gray)
        Voce(LM.T("Bianco: non partito"), Color.Silver)
        Voce(LM.T("Rosso: punzonatura errata o mancante, ritirato"), Color.Red)
        Voce(LM.T("Viola: squalificato"), Color.Purple)
        Voce(LM.T("Punti"), Color.Black, True)
        Voce(LM.T("Lanterna: punto corretto"), Color.Black)
        Voce(LM.T("Attenzione: stazione non funzionante"), Color.DarkOrange)
        Voce(LM.T("Errore: punto mancante o errato"), Color.Red)
        Voce(LM.T("Doppia: punzonatura ripetuta"), Color.Blue)
        Voce(LM.T("Plus: punto in più"), Color.Blue)
    End Sub

    Private Sub Voce(testo As String, colore As Color, Optional titolo As Boolean = False)
        Dim item = lvLeggenda.Items.Add(testo)
        item.ForeColor = colore
        If titolo Then item.Font = New Font(lvLeggenda.Font, FontStyle.Bold)
    End Sub

    Private Sub cmdChiudi_Click(sender As Object, e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
