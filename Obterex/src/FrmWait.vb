' Form whose only code passes itself and its tooltip to LM.Translate on load.
Option Strict Off
Option Explicit On
Friend Class FrmWait
  Inherits System.Windows.Forms.Form
	
	
	Private Sub FrmWait_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
    LM.Translate(Me, Me.ToolTip1)
	End Sub
End Class
