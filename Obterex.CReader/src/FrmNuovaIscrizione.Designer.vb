<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmNuovaIscrizione
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.txtCategoria = New System.Windows.Forms.TextBox()
        Me.txtCategoria.Location = New System.Drawing.Point(90, 10)
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.Size = New System.Drawing.Size(220, 20)
        Me.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Categoria", .Location = New System.Drawing.Point(10, 13), .AutoSize = True})
        Me.Controls.Add(Me.txtCategoria)
        Me.txtCognome = New System.Windows.Forms.TextBox()
        Me.txtCognome.Location = New System.Drawing.Point(90, 38)
        Me.txtCognome.Name = "txtCognome"
        Me.txtCognome.Size = New System.Drawing.Size(220, 20)
        Me.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Cognome", .Location = New System.Drawing.Point(10, 41), .AutoSize = True})
        Me.Controls.Add(Me.txtCognome)
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.txtNome.Location = New System.Drawing.Point(90, 66)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(220, 20)
        Me.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Nome", .Location = New System.Drawing.Point(10, 69), .AutoSize = True})
        Me.Controls.Add(Me.txtNome)
        Me.txtTelefono = New System.Windows.Forms.TextBox()
        Me.txtTelefono.Location = New System.Drawing.Point(90, 94)
        Me.txtTelefono.Name = "txtTelefono"
        Me.txtTelefono.Size = New System.Drawing.Size(220, 20)
        Me.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Telefono", .Location = New System.Drawing.Point(10, 97), .AutoSize = True})
        Me.Controls.Add(Me.txtTelefono)
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.txtMail.Location = New System.Drawing.Point(90, 122)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(220, 20)
        Me.Controls.Add(New System.Windows.Forms.Label() With {.Text = "Mail", .Location = New System.Drawing.Point(10, 125), .AutoSize = True})
        Me.Controls.Add(Me.txtMail)
        Me.txtCategoria.ReadOnly = True
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdOk.Location = New System.Drawing.Point(154, 152)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.Text = "OK"
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(235, 152)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.Text = "Annulla"
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.AcceptButton = Me.cmdOk
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(320, 186)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmNuovaIscrizione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nuova Iscrizione"
    End Sub

    Friend WithEvents txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents txtCognome As System.Windows.Forms.TextBox
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents txtTelefono As System.Windows.Forms.TextBox
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
