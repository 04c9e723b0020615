<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmLingua
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.cmbProgram = New Evnovo.Windows.ImagedComboBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Lingua programma", .Location = New System.Drawing.Point(10, 14), .AutoSize = True})
        Me.cmbProgram.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProgram.Location = New System.Drawing.Point(120, 10)
        Me.cmbProgram.Name = "cmbProgram"
        Me.cmbProgram.Size = New System.Drawing.Size(180, 21)
        Me.cmdOk.Location = New System.Drawing.Point(144, 44)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.Text = "OK"
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(225, 44)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.Text = "Annulla"
        Me.AcceptButton = Me.cmdOk
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(312, 80)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbProgram, Me.cmdOk, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLingua"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lingua (Language)"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents cmbProgram As Evnovo.Windows.ImagedComboBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
