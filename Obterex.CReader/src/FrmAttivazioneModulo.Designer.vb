<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAttivazioneModulo
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.txtCodice = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Codice", .Location = New System.Drawing.Point(8, 11), .AutoSize = True})
        Me.txtCodice.Location = New System.Drawing.Point(66, 8)
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(203, 20)
        Me.cmdOk.Location = New System.Drawing.Point(118, 36)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.Text = "Attiva"
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(194, 36)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.Text = "Chiudi"
        Me.AcceptButton = Me.cmdOk
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(277, 69)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtCodice, Me.cmdOk, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAttivazioneModulo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attivazione Moduli"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents txtCodice As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
