Option Strict Off
Option Explicit On
Public Class FrmTempo

	Public Tempo As Date

	Public Sub New(ByVal time As Date)
		InitializeComponent()
		Tempo = time
	End Sub

    Private Sub FrmTempo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Spinner maximums 23 and 59 match the Date parts, so these assignments stay in range.
        txtOra.Value = Tempo.Hour
        txtMin.Value = Tempo.Minute
        txtSec.Value = Tempo.Second
        LM.Translate(Me)
    End Sub
	
    Private Sub CmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOk.Click
        ' Keeps the date and the fraction of a second from Tempo and replaces only hour, minute and
        ' second, so an unchanged time gives the same Tempo.
        Tempo = New Date(Tempo.Year, Tempo.Month, Tempo.Day, CInt(txtOra.Value), CInt(txtMin.Value), CInt(txtSec.Value)).AddTicks(Tempo.Ticks Mod TimeSpan.TicksPerSecond)
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

	Private Sub CmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAnnulla.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub
End Class
