' Modal picker for a nation from the archive held by Elenchi.Instance. Load fills the combo
' through CaricaNazioni, and OK copies the selected item into the public Nazione field and closes.
' Annulla resets Nazione to Nothing, so callers can tell a cancel apart.
Imports Obterex.Engine.Managers
Imports Obterex.Engine.Dati

Friend Class FrmSelNazione
	Inherits System.Windows.Forms.Form
	
	'summary Object ArNazioni - seleziona una nazione dall'archivio
	'remarks Object modale
	
	Public Nazione As ElencoNazione = Nothing
	
	Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
		Nazione = Nothing
		Me.Close()
	End Sub

	Private Sub CmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
		' The check looks only at the combo text: any non-empty text passes, while empty text
		' shows a warning and keeps the dialog open.
		If CmbNazioni.Text <> "" Then
            Nazione = CmbNazioni.SelectedItem
            Me.Close()
		Else
            MsgBox(LM.T("Nessuna nazione selezionata."), MsgBoxStyle.Exclamation, LM.T("Seleziona Nazione"))
		End If
	End Sub
	
    Private Sub CaricaNazioni()
        CmbNazioni.Items.Clear()
        For Each nz As ElencoNazione In Elenchi.Instance.Nazioni.Values
            CmbNazioni.Items.Add(nz)
        Next

    End Sub

    Private Sub FrmSelNazione_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        LM.Translate(Me, ToolTip1)

        CaricaNazioni()

    End Sub

    Private Sub CmbNazioni_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbNazioni.SelectedIndexChanged

    End Sub
End Class
