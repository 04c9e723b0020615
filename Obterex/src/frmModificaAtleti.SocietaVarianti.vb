Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers

Partial Public Class frmModificaAtleti
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A card number typed for an athlete not yet named fills the athlete from the master list
    ''' entry with that card, as a card read by the SI reader does in the entries screen.
    ''' </summary>
    Private Sub TxtCard_Leave(sender As Object, e As EventArgs) Handles TxtCard.Leave
        If Loading OrElse Not String.IsNullOrEmpty(txtCognome.Text) Then Exit Sub
        Dim card As Integer = Evnovo.Utils.Instance.ConvertTo(TxtCard.Text, 0)
        If card <= 0 Then Exit Sub
        For Each nz As ElencoNazione In Elenchi.Instance.NazioniAtleti
            If nz Is Nothing Then Continue For
            For Each at As ElencoAtleta In Elenchi.Instance.GetAtleti(nz.Codice).Values
                If at.CalleRo <> card Then Continue For
                CaricaNazione(cmbElenco, nz.Codice)
                CaricaDati(at)
                Exit Sub
            Next
        Next
    End Sub

    ''' <summary>
    ''' Unlocks or locks the category of a multi-day athlete; the choice stays for the athlete
    ''' forms opened later, and a changed category applies to the other days too.
    ''' </summary>
    Private Sub cmdAbilitaCategoria_Click(sender As Object, e As EventArgs) Handles cmdAbilitaCategoria.Click, cmdDisabilitaCategoria.Click
        AbilitaModificaCategoria = sender Is cmdAbilitaCategoria
        cmdAbilitaCategoria.Visible = Not AbilitaModificaCategoria
        cmdDisabilitaCategoria.Visible = AbilitaModificaCategoria
        CmbCategoria.Enabled = AbilitaModificaCategoria
    End Sub

    ''' <summary>
    ''' Adds the club typed in the form to the master list of clubs of its nation (or renames it
    ''' there) and saves the list.
    ''' </summary>
    Private Sub cmdAggiungiSocieta_Click(sender As Object, e As EventArgs) Handles cmdAggiungiSocieta.Click
        Dim naz As String = GetNazione(cmbNazioneSocieta)
        Dim codice As Integer = Evnovo.Utils.Instance.ConvertTo(TxtCodiceSocieta.Text, -1)
        If String.IsNullOrEmpty(naz) OrElse codice < 0 OrElse TxtSocieta.Text = "" Then
            MsgBox(LM.T("Inserire codice, nome e nazione della società."), MsgBoxStyle.Exclamation, LM.T("Società"))
            Exit Sub
        End If
        If Not Elenchi.Instance.Societa.ContainsKey(naz) Then Elenchi.Instance.Societa(naz) = New Dictionary(Of Integer, ElencoSocieta)
        Dim soc As New ElencoSocieta
        soc.Codice = codice
        soc.Nome = TxtSocieta.Text
        soc.Nazione = naz
        Elenchi.Instance.Societa(naz)(codice) = soc
        Elenchi.Instance.SalvaSocietaDB()
        MessageBox.Show(LM.T("Aggiunta società '{0}' all'elenco.", soc.Nome), LM.T("Società"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' The Trail-O relay variants of the course of the chosen category.
    ''' </summary>
    Private Sub CaricaVariantiTrail()
        cmbVariante.Items.Clear()
        Dim per As DatiPercorso = Gara.GetPercorso(Gara.GetCategoria(CmbCategoria.Text))
        If per IsNot Nothing Then cmbVariante.Items.AddRange(per.GetVariantiTrail().ToArray())
    End Sub

End Class
