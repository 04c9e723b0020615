' A dialog that edits the time strings Penalita, Abbuono and Attraversamenti, shown in text boxes
' and, on OK, normalized into the matching public fields for the caller to read.
Imports Obterex.Engine

Public Class FrmPenalita
	Public Penalita As String
	Public Abbuono As String
	Public Attraversamenti As String

	Public Sub New(ByVal penalita As String, ByVal abbuono As String, ByVal attraversamenti As String)
		InitializeComponent()

		Me.txtPenalita.Text = penalita
		Me.txtAbbuono.Text = abbuono
		Me.txtAttraversamenti.Text = attraversamenti
	End Sub

	Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
		' Each text is parsed with StringToTs and rebuilt with TsToString, so the field holds the
		' normalized form; the fields are set only here, so they stay unset unless OK is clicked.
		Penalita = Utils.Instance.TsToString(Utils.Instance.StringToTs(txtPenalita.Text))
		Abbuono = Utils.Instance.TsToString(Utils.Instance.StringToTs(txtAbbuono.Text))
		Attraversamenti = Utils.Instance.TsToString(Utils.Instance.StringToTs(txtAttraversamenti.Text))
	End Sub

	Private Sub FrmPenalita_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		LM.Translate(Me)
	End Sub
End Class
