<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmWait
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblAttendere = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.lblAttendere.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblAttendere.Name = "lblAttendere"
        Me.lblAttendere.Text = "Attendere..."
        Me.lblAttendere.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ClientSize = New System.Drawing.Size(260, 60)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblAttendere)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmWait"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Obterex Reader"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblAttendere As System.Windows.Forms.Label
End Class
