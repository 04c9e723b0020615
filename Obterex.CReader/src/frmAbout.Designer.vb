<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.lblProgramma = New System.Windows.Forms.Label()
        Me.lblVersione = New System.Windows.Forms.Label()
        Me.lblLicenza = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lblProgramma.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold)
        Me.lblProgramma.Location = New System.Drawing.Point(12, 12)
        Me.lblProgramma.Name = "lblProgramma"
        Me.lblProgramma.Size = New System.Drawing.Size(336, 28)
        Me.lblVersione.Location = New System.Drawing.Point(12, 48)
        Me.lblVersione.Name = "lblVersione"
        Me.lblVersione.Size = New System.Drawing.Size(336, 18)
        Me.lblLicenza.Location = New System.Drawing.Point(12, 70)
        Me.lblLicenza.Name = "lblLicenza"
        Me.lblLicenza.Size = New System.Drawing.Size(336, 18)
        Me.lblCopyright.Location = New System.Drawing.Point(12, 92)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(336, 18)
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOk.Location = New System.Drawing.Point(273, 118)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.Text = "OK"
        Me.AcceptButton = Me.cmdOk
        Me.CancelButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(360, 153)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblProgramma, Me.lblVersione, Me.lblLicenza, Me.lblCopyright, Me.cmdOk})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Informazioni su"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lblProgramma As System.Windows.Forms.Label
    Friend WithEvents lblVersione As System.Windows.Forms.Label
    Friend WithEvents lblLicenza As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
End Class
