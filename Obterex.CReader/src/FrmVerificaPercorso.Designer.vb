<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmVerificaPercorso
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblPercorso = New System.Windows.Forms.Label()
        Me.lblTempo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.lblPercorso.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblPercorso.Font = New System.Drawing.Font("Verdana", 36.0!, System.Drawing.FontStyle.Bold)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTempo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblTempo.Font = New System.Drawing.Font("Verdana", 24.0!, System.Drawing.FontStyle.Bold)
        Me.lblTempo.Name = "lblTempo"
        Me.lblTempo.Size = New System.Drawing.Size(400, 60)
        Me.lblTempo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ClientSize = New System.Drawing.Size(400, 220)
        Me.Controls.Add(Me.lblPercorso)
        Me.Controls.Add(Me.lblTempo)
        Me.Name = "FrmVerificaPercorso"
        Me.Text = "Verifica Percorso"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblPercorso As System.Windows.Forms.Label
    Friend WithEvents lblTempo As System.Windows.Forms.Label
End Class
