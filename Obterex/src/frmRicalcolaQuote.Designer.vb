<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRicalcolaQuote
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
        Me.grpAtleti = New System.Windows.Forms.GroupBox()
        Me.optTutti = New System.Windows.Forms.RadioButton()
        Me.optCategoria = New System.Windows.Forms.RadioButton()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.grpQuota = New System.Windows.Forms.GroupBox()
        Me.optQuotaCategoria = New System.Windows.Forms.RadioButton()
        Me.optNuovaQuota = New System.Windows.Forms.RadioButton()
        Me.txtQuota = New System.Windows.Forms.TextBox()
        Me.chkIgnoraNoleggi = New System.Windows.Forms.CheckBox()
        Me.cmdRicalcola = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.grpAtleti.SuspendLayout()
        Me.grpQuota.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpAtleti
        '
        Me.grpAtleti.Controls.AddRange(New System.Windows.Forms.Control() {Me.optTutti, Me.optCategoria, Me.cmbCategoria})
        Me.grpAtleti.Location = New System.Drawing.Point(12, 12)
        Me.grpAtleti.Name = "grpAtleti"
        Me.grpAtleti.Size = New System.Drawing.Size(316, 80)
        Me.grpAtleti.TabIndex = 0
        Me.grpAtleti.Text = "Atleti"
        '
        'optTutti
        '
        Me.optTutti.Checked = True
        Me.optTutti.Location = New System.Drawing.Point(10, 20)
        Me.optTutti.Name = "optTutti"
        Me.optTutti.Size = New System.Drawing.Size(290, 20)
        Me.optTutti.TabIndex = 1
        Me.optTutti.Text = "Tutti gli atleti"
        '
        'optCategoria
        '
        Me.optCategoria.Location = New System.Drawing.Point(10, 46)
        Me.optCategoria.Name = "optCategoria"
        Me.optCategoria.Size = New System.Drawing.Size(100, 20)
        Me.optCategoria.TabIndex = 2
        Me.optCategoria.Text = "Categoria"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Location = New System.Drawing.Point(115, 45)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(190, 21)
        Me.cmbCategoria.TabIndex = 3
        '
        'grpQuota
        '
        Me.grpQuota.Controls.AddRange(New System.Windows.Forms.Control() {Me.optQuotaCategoria, Me.optNuovaQuota, Me.txtQuota})
        Me.grpQuota.Location = New System.Drawing.Point(12, 98)
        Me.grpQuota.Name = "grpQuota"
        Me.grpQuota.Size = New System.Drawing.Size(316, 80)
        Me.grpQuota.TabIndex = 4
        Me.grpQuota.Text = "Quota"
        '
        'optQuotaCategoria
        '
        Me.optQuotaCategoria.Checked = True
        Me.optQuotaCategoria.Location = New System.Drawing.Point(10, 20)
        Me.optQuotaCategoria.Name = "optQuotaCategoria"
        Me.optQuotaCategoria.Size = New System.Drawing.Size(290, 20)
        Me.optQuotaCategoria.TabIndex = 5
        Me.optQuotaCategoria.Text = "Quota della categoria"
        '
        'optNuovaQuota
        '
        Me.optNuovaQuota.Location = New System.Drawing.Point(10, 46)
        Me.optNuovaQuota.Name = "optNuovaQuota"
        Me.optNuovaQuota.Size = New System.Drawing.Size(100, 20)
        Me.optNuovaQuota.TabIndex = 6
        Me.optNuovaQuota.Text = "Nuova quota"
        '
        'txtQuota
        '
        Me.txtQuota.Location = New System.Drawing.Point(115, 45)
        Me.txtQuota.Name = "txtQuota"
        Me.txtQuota.Size = New System.Drawing.Size(80, 20)
        Me.txtQuota.TabIndex = 7
        '
        'chkIgnoraNoleggi
        '
        Me.chkIgnoraNoleggi.Location = New System.Drawing.Point(12, 185)
        Me.chkIgnoraNoleggi.Name = "chkIgnoraNoleggi"
        Me.chkIgnoraNoleggi.Size = New System.Drawing.Size(316, 20)
        Me.chkIgnoraNoleggi.TabIndex = 8
        Me.chkIgnoraNoleggi.Text = "Non aggiungere le quote dei noleggi"
        '
        'cmdRicalcola
        '
        Me.cmdRicalcola.Location = New System.Drawing.Point(172, 215)
        Me.cmdRicalcola.Name = "cmdRicalcola"
        Me.cmdRicalcola.Size = New System.Drawing.Size(75, 25)
        Me.cmdRicalcola.TabIndex = 9
        Me.cmdRicalcola.Text = "Ricalcola"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(253, 215)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.TabIndex = 10
        Me.cmdAnnulla.Text = "Annulla"
        '
        'frmRicalcolaQuote
        '
        Me.AcceptButton = Me.cmdRicalcola
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(340, 250)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grpAtleti, Me.grpQuota, Me.chkIgnoraNoleggi, Me.cmdRicalcola, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRicalcolaQuote"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ricalcola Quote"
        Me.grpAtleti.ResumeLayout(False)
        Me.grpQuota.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpAtleti As System.Windows.Forms.GroupBox
    Friend WithEvents optTutti As System.Windows.Forms.RadioButton
    Friend WithEvents optCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents grpQuota As System.Windows.Forms.GroupBox
    Friend WithEvents optQuotaCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents optNuovaQuota As System.Windows.Forms.RadioButton
    Friend WithEvents txtQuota As System.Windows.Forms.TextBox
    Friend WithEvents chkIgnoraNoleggi As System.Windows.Forms.CheckBox
    Friend WithEvents cmdRicalcola As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
