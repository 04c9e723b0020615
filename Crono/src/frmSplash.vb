Option Strict Off
Option Explicit On
Friend Class frmSplash
	Inherits System.Windows.Forms.Form
	Private Data As Date
	
	Private Sub Timer1_Timer()
		
	End Sub
	
	
	Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		lblVersion.Text = String.Format("Versione {0}", Evnovo.Utils.Instance.GetVersion(Me.GetType().Assembly))
		
		Dim year As Integer = DateTime.Now.Year
		' A system clock set before 2020 still gives a range ending in 2020.
		If year < 2020 Then year = 2020
		lblCopyright.Text = String.Format("Copyright © 2003-{0} Valmora Soft", year)
	End Sub
	
End Class
