<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOperazioniAuto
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
        Me.components = New System.ComponentModel.Container()
        Me.lstOperazioni = New System.Windows.Forms.ListBox()
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbTipo = New System.Windows.Forms.ComboBox()
        Me.lblMinuti = New System.Windows.Forms.Label()
        Me.udMinuti = New System.Windows.Forms.NumericUpDown()
        Me.lblNomeFile = New System.Windows.Forms.Label()
        Me.txtNomeFile = New System.Windows.Forms.TextBox()
        Me.chkCopiaFile = New System.Windows.Forms.CheckBox()
        Me.txtCartella = New System.Windows.Forms.TextBox()
        Me.chkFtp = New System.Windows.Forms.CheckBox()
        Me.lblFtp = New System.Windows.Forms.Label()
        Me.txtIndirizzoFtp = New System.Windows.Forms.TextBox()
        Me.lblCartellaFtp = New System.Windows.Forms.Label()
        Me.txtCartellaFtp = New System.Windows.Forms.TextBox()
        Me.lblUtente = New System.Windows.Forms.Label()
        Me.txtUtenteFtp = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtPasswordFtp = New System.Windows.Forms.TextBox()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.chkAvvia = New System.Windows.Forms.CheckBox()
        Me.lblStato = New System.Windows.Forms.Label()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'lstOperazioni
        '
        Me.lstOperazioni.Location = New System.Drawing.Point(12, 12)
        Me.lstOperazioni.Name = "lstOperazioni"
        Me.lstOperazioni.Size = New System.Drawing.Size(250, 330)
        Me.lstOperazioni.TabIndex = 0
        '
        'lblTipo
        '
        Me.lblTipo.Location = New System.Drawing.Point(272, 14)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(90, 16)
        Me.lblTipo.Text = "Tipo"
        '
        'cmbTipo
        '
        Me.cmbTipo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipo.Location = New System.Drawing.Point(365, 11)
        Me.cmbTipo.Name = "cmbTipo"
        Me.cmbTipo.Size = New System.Drawing.Size(183, 21)
        Me.cmbTipo.TabIndex = 1
        '
        'lblMinuti
        '
        Me.lblMinuti.Location = New System.Drawing.Point(272, 40)
        Me.lblMinuti.Name = "lblMinuti"
        Me.lblMinuti.Size = New System.Drawing.Size(90, 16)
        Me.lblMinuti.Text = "Ogni (min)"
        '
        'udMinuti
        '
        Me.udMinuti.Minimum = 1
        Me.udMinuti.Maximum = 1440
        Me.udMinuti.Value = 5
        Me.udMinuti.Location = New System.Drawing.Point(365, 38)
        Me.udMinuti.Name = "udMinuti"
        Me.udMinuti.Size = New System.Drawing.Size(60, 20)
        Me.udMinuti.TabIndex = 2
        '
        'lblNomeFile
        '
        Me.lblNomeFile.Location = New System.Drawing.Point(272, 66)
        Me.lblNomeFile.Name = "lblNomeFile"
        Me.lblNomeFile.Size = New System.Drawing.Size(90, 16)
        Me.lblNomeFile.Text = "Nome file"
        '
        'txtNomeFile
        '
        Me.txtNomeFile.Location = New System.Drawing.Point(365, 63)
        Me.txtNomeFile.Name = "txtNomeFile"
        Me.txtNomeFile.Size = New System.Drawing.Size(183, 20)
        Me.txtNomeFile.TabIndex = 3
        '
        'chkCopiaFile
        '
        Me.chkCopiaFile.Location = New System.Drawing.Point(272, 90)
        Me.chkCopiaFile.Name = "chkCopiaFile"
        Me.chkCopiaFile.Size = New System.Drawing.Size(276, 20)
        Me.chkCopiaFile.TabIndex = 4
        Me.chkCopiaFile.Text = "Copia nella cartella"
        '
        'txtCartella
        '
        Me.txtCartella.Location = New System.Drawing.Point(272, 112)
        Me.txtCartella.Name = "txtCartella"
        Me.txtCartella.Size = New System.Drawing.Size(276, 20)
        Me.txtCartella.TabIndex = 5
        '
        'chkFtp
        '
        Me.chkFtp.Location = New System.Drawing.Point(272, 138)
        Me.chkFtp.Name = "chkFtp"
        Me.chkFtp.Size = New System.Drawing.Size(276, 20)
        Me.chkFtp.TabIndex = 6
        Me.chkFtp.Text = "Invia via FTP"
        '
        'lblFtp
        '
        Me.lblFtp.Location = New System.Drawing.Point(272, 162)
        Me.lblFtp.Name = "lblFtp"
        Me.lblFtp.Size = New System.Drawing.Size(90, 16)
        Me.lblFtp.Text = "Server"
        '
        'txtIndirizzoFtp
        '
        Me.txtIndirizzoFtp.Location = New System.Drawing.Point(365, 159)
        Me.txtIndirizzoFtp.Name = "txtIndirizzoFtp"
        Me.txtIndirizzoFtp.Size = New System.Drawing.Size(183, 20)
        Me.txtIndirizzoFtp.TabIndex = 7
        '
        'lblCartellaFtp
        '
        Me.lblCartellaFtp.Location = New System.Drawing.Point(272, 186)
        Me.lblCartellaFtp.Name = "lblCartellaFtp"
        Me.lblCartellaFtp.Size = New System.Drawing.Size(90, 16)
        Me.lblCartellaFtp.Text = "Cartella"
        '
        'txtCartellaFtp
        '
        Me.txtCartellaFtp.Location = New System.Drawing.Point(365, 183)
        Me.txtCartellaFtp.Name = "txtCartellaFtp"
        Me.txtCartellaFtp.Size = New System.Drawing.Size(183, 20)
        Me.txtCartellaFtp.TabIndex = 8
        '
        'lblUtente
        '
        Me.lblUtente.Location = New System.Drawing.Point(272, 210)
        Me.lblUtente.Name = "lblUtente"
        Me.lblUtente.Size = New System.Drawing.Size(90, 16)
        Me.lblUtente.Text = "Utente"
        '
        'txtUtenteFtp
        '
        Me.txtUtenteFtp.Location = New System.Drawing.Point(365, 207)
        Me.txtUtenteFtp.Name = "txtUtenteFtp"
        Me.txtUtenteFtp.Size = New System.Drawing.Size(183, 20)
        Me.txtUtenteFtp.TabIndex = 9
        '
        'lblPassword
        '
        Me.lblPassword.Location = New System.Drawing.Point(272, 234)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(90, 16)
        Me.lblPassword.Text = "Password"
        '
        'txtPasswordFtp
        '
        Me.txtPasswordFtp.UseSystemPasswordChar = True
        Me.txtPasswordFtp.Location = New System.Drawing.Point(365, 231)
        Me.txtPasswordFtp.Name = "txtPasswordFtp"
        Me.txtPasswordFtp.Size = New System.Drawing.Size(183, 20)
        Me.txtPasswordFtp.TabIndex = 10
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Location = New System.Drawing.Point(272, 260)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(135, 25)
        Me.cmdAggiungi.TabIndex = 11
        Me.cmdAggiungi.Text = "Aggiungi"
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(413, 260)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(135, 25)
        Me.cmdElimina.TabIndex = 12
        Me.cmdElimina.Text = "Elimina"
        '
        'chkAvvia
        '
        Me.chkAvvia.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkAvvia.Location = New System.Drawing.Point(12, 350)
        Me.chkAvvia.Name = "chkAvvia"
        Me.chkAvvia.Size = New System.Drawing.Size(250, 24)
        Me.chkAvvia.TabIndex = 13
        Me.chkAvvia.Text = "Avvia operazioni automatiche"
        '
        'lblStato
        '
        Me.lblStato.Location = New System.Drawing.Point(272, 300)
        Me.lblStato.Name = "lblStato"
        Me.lblStato.Size = New System.Drawing.Size(276, 40)
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(473, 363)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 14
        Me.cmdChiudi.Text = "Chiudi"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'frmOperazioniAuto
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 400)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstOperazioni, Me.lblTipo, Me.cmbTipo, Me.lblMinuti, Me.udMinuti, Me.lblNomeFile, Me.txtNomeFile, Me.chkCopiaFile, Me.txtCartella, Me.chkFtp, Me.lblFtp, Me.txtIndirizzoFtp, Me.lblCartellaFtp, Me.txtCartellaFtp, Me.lblUtente, Me.txtUtenteFtp, Me.lblPassword, Me.txtPasswordFtp, Me.cmdAggiungi, Me.cmdElimina, Me.chkAvvia, Me.lblStato, Me.cmdChiudi})
        Me.Name = "frmOperazioniAuto"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Operazioni Automatiche"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstOperazioni As System.Windows.Forms.ListBox
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipo As System.Windows.Forms.ComboBox
    Friend WithEvents lblMinuti As System.Windows.Forms.Label
    Friend WithEvents udMinuti As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNomeFile As System.Windows.Forms.Label
    Friend WithEvents txtNomeFile As System.Windows.Forms.TextBox
    Friend WithEvents chkCopiaFile As System.Windows.Forms.CheckBox
    Friend WithEvents txtCartella As System.Windows.Forms.TextBox
    Friend WithEvents chkFtp As System.Windows.Forms.CheckBox
    Friend WithEvents lblFtp As System.Windows.Forms.Label
    Friend WithEvents txtIndirizzoFtp As System.Windows.Forms.TextBox
    Friend WithEvents lblCartellaFtp As System.Windows.Forms.Label
    Friend WithEvents txtCartellaFtp As System.Windows.Forms.TextBox
    Friend WithEvents lblUtente As System.Windows.Forms.Label
    Friend WithEvents txtUtenteFtp As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtPasswordFtp As System.Windows.Forms.TextBox
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents chkAvvia As System.Windows.Forms.CheckBox
    Friend WithEvents lblStato As System.Windows.Forms.Label
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
