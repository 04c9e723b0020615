Friend Class FrmLocali
#Region "Windows Control"
	Private Sub FrmLocali_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Runs on Load, after InitializeComponent has already set every designer text.
		LM.Translate(Me)
	End Sub
#End Region
End Class
