' Dialog that lets the user pick one route from the current race's Percorsi dictionary. Load fills
' the combo box. OK stores the chosen item in the public Percorso field and closes. Cancel clears
' the field, so a caller reading Percorso after the form closes finds Nothing unless OK succeeded.
Imports Obterex.Engine
Imports Obterex.Engine.Dati

Friend Class FrmSelPercorso
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Result read by the caller once the form closes; it stays Nothing on cancel.
    ''' </summary>
    Public Percorso As DatiPercorso = Nothing

    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Percorso = Nothing
        Me.Close()
    End Sub

	Private Sub cmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        ' Only the displayed text is tested before the selected item is taken as the result.
        If CmbPercorso.Text <> "" Then
            Percorso = CmbPercorso.SelectedItem
            Me.Close()
        Else
            MsgBox(LM.T("Nessuna percorso selezionato."), MsgBoxStyle.Exclamation, LM.T("Percorso"))
        End If
    End Sub

    Private Sub FrmSelPercorso_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)

        ' Clearing first keeps a repeated Load from listing routes twice.
        CmbPercorso.Items.Clear()
        For Each percorsoItem As DatiPercorso In Gara.Percorsi.Values
            CmbPercorso.Items.Add(percorsoItem)
        Next percorsoItem
    End Sub
End Class
