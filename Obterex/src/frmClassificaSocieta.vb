Imports Obterex.Engine.Dati

''' <summary>
''' View → Classifica Società: the clubs of the open race ranked by the points of their athletes.
''' </summary>
Public Class frmClassificaSocieta

    Private Sub frmClassificaSocieta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each soc As DatiSocieta In MyEngine.Instance.Gara.GetPosizioniSocieta()
            lvSocieta.Items.Add(New ListViewItem(New String() {CStr(soc.Posizione), soc.Codice.ToString("0000"), soc.Nome, Helpers.Instance.FormatPunteggio(soc.Punti)}))
        Next
    End Sub

End Class
