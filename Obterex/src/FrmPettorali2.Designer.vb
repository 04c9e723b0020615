<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPettorali2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblIntestazione = New System.Windows.Forms.Label()
        Me.txtIntestazione = New System.Windows.Forms.TextBox()
        Me.lblLogo = New System.Windows.Forms.Label()
        Me.txtLogo = New System.Windows.Forms.TextBox()
        Me.cmdLogo = New System.Windows.Forms.Button()
        Me.chkNome = New System.Windows.Forms.CheckBox()
        Me.chkTempo = New System.Windows.Forms.CheckBox()
        Me.chkSocieta = New System.Windows.Forms.CheckBox()
        Me.chkNazioneSocieta = New System.Windows.Forms.CheckBox()
        Me.chkA5 = New System.Windows.Forms.CheckBox()
        Me.grpStampa = New System.Windows.Forms.GroupBox()
        Me.optTutti = New System.Windows.Forms.RadioButton()
        Me.optPettorali = New System.Windows.Forms.RadioButton()
        Me.txtDa = New System.Windows.Forms.TextBox()
        Me.lblA = New System.Windows.Forms.Label()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.optCategoria = New System.Windows.Forms.RadioButton()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.chkOrdinePettorale = New System.Windows.Forms.CheckBox()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.grpStampa.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblIntestazione
        '
        Me.lblIntestazione.Location = New System.Drawing.Point(12, 15)
        Me.lblIntestazione.Name = "lblIntestazione"
        Me.lblIntestazione.Size = New System.Drawing.Size(90, 16)
        Me.lblIntestazione.Text = "Intestazione"
        '
        'txtIntestazione
        '
        Me.txtIntestazione.Location = New System.Drawing.Point(105, 12)
        Me.txtIntestazione.Name = "txtIntestazione"
        Me.txtIntestazione.Size = New System.Drawing.Size(303, 20)
        Me.txtIntestazione.TabIndex = 0
        '
        'lblLogo
        '
        Me.lblLogo.Location = New System.Drawing.Point(12, 41)
        Me.lblLogo.Name = "lblLogo"
        Me.lblLogo.Size = New System.Drawing.Size(90, 16)
        Me.lblLogo.Text = "Logo"
        '
        'txtLogo
        '
        Me.txtLogo.Location = New System.Drawing.Point(105, 38)
        Me.txtLogo.Name = "txtLogo"
        Me.txtLogo.Size = New System.Drawing.Size(260, 20)
        Me.txtLogo.TabIndex = 1
        '
        'cmdLogo
        '
        Me.cmdLogo.Location = New System.Drawing.Point(371, 36)
        Me.cmdLogo.Name = "cmdLogo"
        Me.cmdLogo.Size = New System.Drawing.Size(37, 24)
        Me.cmdLogo.TabIndex = 2
        Me.cmdLogo.Text = "..."
        '
        'chkNome
        '
        Me.chkNome.Location = New System.Drawing.Point(12, 66)
        Me.chkNome.Name = "chkNome"
        Me.chkNome.Size = New System.Drawing.Size(130, 20)
        Me.chkNome.TabIndex = 3
        Me.chkNome.Text = "Nome"
        '
        'chkTempo
        '
        Me.chkTempo.Location = New System.Drawing.Point(150, 66)
        Me.chkTempo.Name = "chkTempo"
        Me.chkTempo.Size = New System.Drawing.Size(130, 20)
        Me.chkTempo.TabIndex = 4
        Me.chkTempo.Text = "Ora partenza"
        '
        'chkSocieta
        '
        Me.chkSocieta.Location = New System.Drawing.Point(12, 88)
        Me.chkSocieta.Name = "chkSocieta"
        Me.chkSocieta.Size = New System.Drawing.Size(130, 20)
        Me.chkSocieta.TabIndex = 5
        Me.chkSocieta.Text = "Codice società"
        '
        'chkNazioneSocieta
        '
        Me.chkNazioneSocieta.Location = New System.Drawing.Point(150, 88)
        Me.chkNazioneSocieta.Name = "chkNazioneSocieta"
        Me.chkNazioneSocieta.Size = New System.Drawing.Size(130, 20)
        Me.chkNazioneSocieta.TabIndex = 6
        Me.chkNazioneSocieta.Text = "Nazione società"
        '
        'chkA5
        '
        Me.chkA5.Location = New System.Drawing.Point(290, 66)
        Me.chkA5.Name = "chkA5"
        Me.chkA5.Size = New System.Drawing.Size(118, 20)
        Me.chkA5.TabIndex = 7
        Me.chkA5.Text = "Formato A5"
        '
        'grpStampa
        '
        Me.grpStampa.Controls.AddRange(New System.Windows.Forms.Control() {Me.optTutti, Me.optPettorali, Me.txtDa, Me.lblA, Me.txtA, Me.optCategoria, Me.cmbCategoria})
        Me.grpStampa.Location = New System.Drawing.Point(12, 115)
        Me.grpStampa.Name = "grpStampa"
        Me.grpStampa.Size = New System.Drawing.Size(396, 100)
        Me.grpStampa.TabIndex = 8
        Me.grpStampa.Text = "Stampa"
        '
        'optTutti
        '
        Me.optTutti.Checked = True
        Me.optTutti.Location = New System.Drawing.Point(10, 20)
        Me.optTutti.Name = "optTutti"
        Me.optTutti.Size = New System.Drawing.Size(120, 20)
        Me.optTutti.TabIndex = 9
        Me.optTutti.Text = "Tutti"
        '
        'optPettorali
        '
        Me.optPettorali.Location = New System.Drawing.Point(10, 44)
        Me.optPettorali.Name = "optPettorali"
        Me.optPettorali.Size = New System.Drawing.Size(120, 20)
        Me.optPettorali.TabIndex = 10
        Me.optPettorali.Text = "Pettorali da"
        '
        'txtDa
        '
        Me.txtDa.Location = New System.Drawing.Point(135, 43)
        Me.txtDa.Name = "txtDa"
        Me.txtDa.Size = New System.Drawing.Size(60, 20)
        Me.txtDa.TabIndex = 11
        '
        'lblA
        '
        Me.lblA.Location = New System.Drawing.Point(200, 46)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(20, 16)
        Me.lblA.Text = "a"
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(222, 43)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(60, 20)
        Me.txtA.TabIndex = 12
        '
        'optCategoria
        '
        Me.optCategoria.Location = New System.Drawing.Point(10, 68)
        Me.optCategoria.Name = "optCategoria"
        Me.optCategoria.Size = New System.Drawing.Size(120, 20)
        Me.optCategoria.TabIndex = 13
        Me.optCategoria.Text = "Categoria"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Location = New System.Drawing.Point(135, 67)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(180, 21)
        Me.cmbCategoria.TabIndex = 14
        '
        'chkOrdinePettorale
        '
        Me.chkOrdinePettorale.Location = New System.Drawing.Point(12, 222)
        Me.chkOrdinePettorale.Name = "chkOrdinePettorale"
        Me.chkOrdinePettorale.Size = New System.Drawing.Size(396, 20)
        Me.chkOrdinePettorale.TabIndex = 15
        Me.chkOrdinePettorale.Text = "Ordina per pettorale (altrimenti per ora di partenza)"
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(252, 295)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(75, 25)
        Me.cmdStampa.TabIndex = 16
        Me.cmdStampa.Text = "Stampa"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(333, 295)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.TabIndex = 17
        Me.cmdAnnulla.Text = "Annulla"
        '
        'FrmPettorali2
        '
        Me.AcceptButton = Me.cmdStampa
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(420, 330)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblIntestazione, Me.txtIntestazione, Me.lblLogo, Me.txtLogo, Me.cmdLogo, Me.chkNome, Me.chkTempo, Me.chkSocieta, Me.chkNazioneSocieta, Me.chkA5, Me.grpStampa, Me.chkOrdinePettorale, Me.cmdStampa, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPettorali2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stampa Pettorali"
        Me.grpStampa.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblIntestazione As System.Windows.Forms.Label
    Friend WithEvents txtIntestazione As System.Windows.Forms.TextBox
    Friend WithEvents lblLogo As System.Windows.Forms.Label
    Friend WithEvents txtLogo As System.Windows.Forms.TextBox
    Friend WithEvents cmdLogo As System.Windows.Forms.Button
    Friend WithEvents chkNome As System.Windows.Forms.CheckBox
    Friend WithEvents chkTempo As System.Windows.Forms.CheckBox
    Friend WithEvents chkSocieta As System.Windows.Forms.CheckBox
    Friend WithEvents chkNazioneSocieta As System.Windows.Forms.CheckBox
    Friend WithEvents chkA5 As System.Windows.Forms.CheckBox
    Friend WithEvents grpStampa As System.Windows.Forms.GroupBox
    Friend WithEvents optTutti As System.Windows.Forms.RadioButton
    Friend WithEvents optPettorali As System.Windows.Forms.RadioButton
    Friend WithEvents txtDa As System.Windows.Forms.TextBox
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents optCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents chkOrdinePettorale As System.Windows.Forms.CheckBox
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
