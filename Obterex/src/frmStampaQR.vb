''' <summary>
''' Lets the user fill a heading and two links, typed by hand or preset from tool-menu entries added
''' at load, then prints all three through StampePdf.Instance.StampaQR.
''' </summary>
Public Class frmStampaQR

	Private Sub frmStampaQR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		LM.Translate(Me)

		Me.cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem("Live Result", AddressOf OnLiveResult))

		' The second preset entry appears only for this key name.
		If strNomeChiave = "Evnovo" Then
			Me.cmdTools.ButtonsItems.Add(New DevAge.Windows.Forms.SubButtonItem("Evnovo Live", AddressOf OnEvnovoLive))
		End If
	End Sub


	Private Sub OnLiveResult(ByVal sender As Object, ByVal e As EventArgs)
		Dim codFase As String = InputBox(LM.T("Inserire il codice evento."), LM.T("LiveResult"))

		' Cancelling InputBox also returns an empty string, so cancel and blank input both leave
		' the boxes unchanged.
		If String.IsNullOrEmpty(codFase) Then
			Exit Sub
		End If

		Me.txtIntestazione.Text = LM.T("Risultati Live")
		' The code goes unchecked into the query string; entering 1234 gives comp=1234.
		Me.txtLinkQR.Text = String.Format("http://liveresultat.orientering.se/followfull.php?comp={0}&lang=it", codFase)
		Me.txtLink.Text = "http://liveresultat.orientering.se/"
	End Sub

	Private Sub OnEvnovoLive(ByVal sender As Object, ByVal e As EventArgs)
		Me.txtIntestazione.Text = LM.T("Risultati Live")
		Me.txtLinkQR.Text = "http://www.live-results.example/live/"
		Me.txtLink.Text = "http://www.live-results.example/live/"
	End Sub

	Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click
		' Prints the boxes as they stand, so edits made after a preset are kept.
		StampePdf.Instance.StampaQR(Me.txtIntestazione.Text, Me.txtLinkQR.Text, Me.txtLink.Text)
	End Sub
End Class
