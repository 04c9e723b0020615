' Consent dialog: the accept button sets BlnAccettaLicenza to True before closing, while the other
' button closes without touching it.
Imports VB = Microsoft.VisualBasic
Friend Class frmPrivacy
	Inherits System.Windows.Forms.Form
	
    Private Sub cmdAccetto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAccetto.Click
		BlnAccettaLicenza = True
		Me.Close()
	End Sub
	
    ''' <summary>
    ''' Leaves BlnAccettaLicenza at whatever value it already held.
    ''' </summary>
    Private Sub CmdNonAccetto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdNonAccetto.Click
		Me.Close()
    End Sub
	
    Private Sub frmPrivacy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
    End Sub
End Class
