' Lets the user pick one category of the current race in a modal dialog. Load fills the combo with
' the engine's race categories, and OK stores the chosen one in the public Categoria field and
' returns DialogResult.OK.
Imports Obterex.Engine.Dati

Friend Class FrmSelCategorie
	Inherits System.Windows.Forms.Form
	
	'summary Object SelCategorie - seleziona una categoria della gara
	'remarks Object modale
	
	Public Categoria As Obterex.Engine.Dati.DatiCategoria = Nothing
	
	Private Sub cmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
		Me.Close()
	End Sub

    Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        Dim strTm As String

        '/ controlla che la selezione sia effettuata
        If CmbCategoria.SelectedIndex >= 0 Then
            ' Without a selection, the dialog stays open and shows a warning. Annulla closes
            ' without setting Categoria or an OK result.
            Categoria = CmbCategoria.SelectedItem
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            strTm = LM.T("Nessuna categoria selezionata.")
            MsgBox(strTm, MsgBoxStyle.Exclamation, LM.T("Categoria"))
        End If
    End Sub
	
    Private Sub FrmSelCategorie_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        'si carica tutte le categorie della gara....
        For Each icc As DatiCategoria In MyEngine.Instance.Gara.Categorie.Values
            CmbCategoria.Items.Add(icc)
        Next
    End Sub
End Class
