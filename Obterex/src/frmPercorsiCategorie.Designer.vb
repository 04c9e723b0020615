<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPercorsiCategorie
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
        Me.grpPercorsi = New System.Windows.Forms.GroupBox()
        Me.lstPercorsi = New System.Windows.Forms.ListBox()
        Me.lblNomePercorso = New System.Windows.Forms.Label()
        Me.txtNomePercorso = New System.Windows.Forms.TextBox()
        Me.lblLunghezza = New System.Windows.Forms.Label()
        Me.txtLunghezza = New System.Windows.Forms.TextBox()
        Me.lblDislivello = New System.Windows.Forms.Label()
        Me.txtDislivello = New System.Windows.Forms.TextBox()
        Me.cmdAggiungiPercorso = New System.Windows.Forms.Button()
        Me.cmdModificaPercorso = New System.Windows.Forms.Button()
        Me.cmdEliminaPercorso = New System.Windows.Forms.Button()
        Me.cmdRinominaPercorso = New System.Windows.Forms.Button()
        Me.cmdFrazioni = New System.Windows.Forms.Button()
        Me.grpCategorie = New System.Windows.Forms.GroupBox()
        Me.lstCategorie = New System.Windows.Forms.ListBox()
        Me.lblNomeCategoria = New System.Windows.Forms.Label()
        Me.txtNomeCategoria = New System.Windows.Forms.TextBox()
        Me.lblPercorso = New System.Windows.Forms.Label()
        Me.cmbPercorso = New System.Windows.Forms.ComboBox()
        Me.lblQuota = New System.Windows.Forms.Label()
        Me.txtQuota = New System.Windows.Forms.TextBox()
        Me.lblFrazionisti = New System.Windows.Forms.Label()
        Me.udFrazionisti = New System.Windows.Forms.NumericUpDown()
        Me.cmdAggiungiCategoria = New System.Windows.Forms.Button()
        Me.cmdModificaCategoria = New System.Windows.Forms.Button()
        Me.cmdEliminaCategoria = New System.Windows.Forms.Button()
        Me.cmdRinominaCategoria = New System.Windows.Forms.Button()
        Me.cmdPercorsiCategoria = New System.Windows.Forms.Button()
        Me.cmdAnnullaCategoria = New System.Windows.Forms.Button()
        Me.cmdCategorieFiso = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.grpPercorsi.SuspendLayout()
        Me.grpCategorie.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpPercorsi
        '
        Me.grpPercorsi.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstPercorsi, Me.lblNomePercorso, Me.txtNomePercorso, Me.lblLunghezza, Me.txtLunghezza, Me.lblDislivello, Me.txtDislivello, Me.cmdAggiungiPercorso, Me.cmdModificaPercorso, Me.cmdEliminaPercorso, Me.cmdRinominaPercorso, Me.cmdFrazioni})
        Me.grpPercorsi.Location = New System.Drawing.Point(12, 12)
        Me.grpPercorsi.Name = "grpPercorsi"
        Me.grpPercorsi.Size = New System.Drawing.Size(360, 395)
        Me.grpPercorsi.TabIndex = 0
        Me.grpPercorsi.Text = "Percorsi"
        '
        'lstPercorsi
        '
        Me.lstPercorsi.Location = New System.Drawing.Point(10, 20)
        Me.lstPercorsi.Name = "lstPercorsi"
        Me.lstPercorsi.Size = New System.Drawing.Size(150, 365)
        Me.lstPercorsi.TabIndex = 1
        '
        'lblNomePercorso
        '
        Me.lblNomePercorso.Location = New System.Drawing.Point(170, 22)
        Me.lblNomePercorso.Name = "lblNomePercorso"
        Me.lblNomePercorso.Size = New System.Drawing.Size(180, 16)
        Me.lblNomePercorso.Text = "Nome"
        '
        'txtNomePercorso
        '
        Me.txtNomePercorso.Location = New System.Drawing.Point(170, 40)
        Me.txtNomePercorso.Name = "txtNomePercorso"
        Me.txtNomePercorso.Size = New System.Drawing.Size(180, 20)
        Me.txtNomePercorso.TabIndex = 2
        '
        'lblLunghezza
        '
        Me.lblLunghezza.Location = New System.Drawing.Point(170, 66)
        Me.lblLunghezza.Name = "lblLunghezza"
        Me.lblLunghezza.Size = New System.Drawing.Size(180, 16)
        Me.lblLunghezza.Text = "Lunghezza (m)"
        '
        'txtLunghezza
        '
        Me.txtLunghezza.Location = New System.Drawing.Point(170, 84)
        Me.txtLunghezza.Name = "txtLunghezza"
        Me.txtLunghezza.Size = New System.Drawing.Size(80, 20)
        Me.txtLunghezza.TabIndex = 3
        '
        'lblDislivello
        '
        Me.lblDislivello.Location = New System.Drawing.Point(170, 110)
        Me.lblDislivello.Name = "lblDislivello"
        Me.lblDislivello.Size = New System.Drawing.Size(180, 16)
        Me.lblDislivello.Text = "Dislivello (m)"
        '
        'txtDislivello
        '
        Me.txtDislivello.Location = New System.Drawing.Point(170, 128)
        Me.txtDislivello.Name = "txtDislivello"
        Me.txtDislivello.Size = New System.Drawing.Size(80, 20)
        Me.txtDislivello.TabIndex = 4
        '
        'cmdAggiungiPercorso
        '
        Me.cmdAggiungiPercorso.Location = New System.Drawing.Point(170, 170)
        Me.cmdAggiungiPercorso.Name = "cmdAggiungiPercorso"
        Me.cmdAggiungiPercorso.Size = New System.Drawing.Size(85, 25)
        Me.cmdAggiungiPercorso.TabIndex = 5
        Me.cmdAggiungiPercorso.Text = "Aggiungi"
        '
        'cmdModificaPercorso
        '
        Me.cmdModificaPercorso.Location = New System.Drawing.Point(265, 170)
        Me.cmdModificaPercorso.Name = "cmdModificaPercorso"
        Me.cmdModificaPercorso.Size = New System.Drawing.Size(85, 25)
        Me.cmdModificaPercorso.TabIndex = 6
        Me.cmdModificaPercorso.Text = "Modifica"
        '
        'cmdEliminaPercorso
        '
        Me.cmdEliminaPercorso.Location = New System.Drawing.Point(170, 200)
        Me.cmdEliminaPercorso.Name = "cmdEliminaPercorso"
        Me.cmdEliminaPercorso.Size = New System.Drawing.Size(85, 25)
        Me.cmdEliminaPercorso.TabIndex = 7
        Me.cmdEliminaPercorso.Text = "Elimina"
        '
        'cmdRinominaPercorso
        '
        Me.cmdRinominaPercorso.Location = New System.Drawing.Point(265, 200)
        Me.cmdRinominaPercorso.Name = "cmdRinominaPercorso"
        Me.cmdRinominaPercorso.Size = New System.Drawing.Size(85, 25)
        Me.cmdRinominaPercorso.TabIndex = 8
        Me.cmdRinominaPercorso.Text = "Rinomina..."
        '
        'cmdFrazioni
        '
        Me.cmdFrazioni.Location = New System.Drawing.Point(170, 230)
        Me.cmdFrazioni.Name = "cmdFrazioni"
        Me.cmdFrazioni.Size = New System.Drawing.Size(85, 25)
        Me.cmdFrazioni.TabIndex = 9
        Me.cmdFrazioni.Text = "Frazioni..."
        '
        'grpCategorie
        '
        Me.grpCategorie.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstCategorie, Me.lblNomeCategoria, Me.txtNomeCategoria, Me.lblPercorso, Me.cmbPercorso, Me.lblQuota, Me.txtQuota, Me.lblFrazionisti, Me.udFrazionisti, Me.cmdAggiungiCategoria, Me.cmdModificaCategoria, Me.cmdEliminaCategoria, Me.cmdRinominaCategoria, Me.cmdPercorsiCategoria, Me.cmdAnnullaCategoria, Me.cmdCategorieFiso})
        Me.grpCategorie.Location = New System.Drawing.Point(384, 12)
        Me.grpCategorie.Name = "grpCategorie"
        Me.grpCategorie.Size = New System.Drawing.Size(364, 395)
        Me.grpCategorie.TabIndex = 10
        Me.grpCategorie.Text = "Categorie"
        '
        'lstCategorie
        '
        Me.lstCategorie.Location = New System.Drawing.Point(10, 20)
        Me.lstCategorie.Name = "lstCategorie"
        Me.lstCategorie.Size = New System.Drawing.Size(150, 365)
        Me.lstCategorie.TabIndex = 11
        '
        'lblNomeCategoria
        '
        Me.lblNomeCategoria.Location = New System.Drawing.Point(170, 22)
        Me.lblNomeCategoria.Name = "lblNomeCategoria"
        Me.lblNomeCategoria.Size = New System.Drawing.Size(180, 16)
        Me.lblNomeCategoria.Text = "Nome"
        '
        'txtNomeCategoria
        '
        Me.txtNomeCategoria.Location = New System.Drawing.Point(170, 40)
        Me.txtNomeCategoria.Name = "txtNomeCategoria"
        Me.txtNomeCategoria.Size = New System.Drawing.Size(180, 20)
        Me.txtNomeCategoria.TabIndex = 12
        '
        'lblPercorso
        '
        Me.lblPercorso.Location = New System.Drawing.Point(170, 66)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.Size = New System.Drawing.Size(180, 16)
        Me.lblPercorso.Text = "Percorso"
        '
        'cmbPercorso
        '
        Me.cmbPercorso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPercorso.Location = New System.Drawing.Point(170, 84)
        Me.cmbPercorso.Name = "cmbPercorso"
        Me.cmbPercorso.Size = New System.Drawing.Size(180, 21)
        Me.cmbPercorso.TabIndex = 13
        '
        'lblQuota
        '
        Me.lblQuota.Location = New System.Drawing.Point(170, 110)
        Me.lblQuota.Name = "lblQuota"
        Me.lblQuota.Size = New System.Drawing.Size(80, 16)
        Me.lblQuota.Text = "Quota"
        '
        'txtQuota
        '
        Me.txtQuota.Location = New System.Drawing.Point(170, 128)
        Me.txtQuota.Name = "txtQuota"
        Me.txtQuota.Size = New System.Drawing.Size(80, 20)
        Me.txtQuota.TabIndex = 14
        '
        'lblFrazionisti
        '
        Me.lblFrazionisti.Location = New System.Drawing.Point(260, 110)
        Me.lblFrazionisti.Name = "lblFrazionisti"
        Me.lblFrazionisti.Size = New System.Drawing.Size(90, 16)
        Me.lblFrazionisti.Text = "Frazionisti"
        '
        'udFrazionisti
        '
        Me.udFrazionisti.Minimum = 1
        Me.udFrazionisti.Maximum = 20
        Me.udFrazionisti.Value = 2
        Me.udFrazionisti.Location = New System.Drawing.Point(260, 128)
        Me.udFrazionisti.Name = "udFrazionisti"
        Me.udFrazionisti.Size = New System.Drawing.Size(60, 20)
        Me.udFrazionisti.TabIndex = 15
        '
        'cmdAggiungiCategoria
        '
        Me.cmdAggiungiCategoria.Location = New System.Drawing.Point(170, 170)
        Me.cmdAggiungiCategoria.Name = "cmdAggiungiCategoria"
        Me.cmdAggiungiCategoria.Size = New System.Drawing.Size(85, 25)
        Me.cmdAggiungiCategoria.TabIndex = 16
        Me.cmdAggiungiCategoria.Text = "Aggiungi"
        '
        'cmdModificaCategoria
        '
        Me.cmdModificaCategoria.Location = New System.Drawing.Point(265, 170)
        Me.cmdModificaCategoria.Name = "cmdModificaCategoria"
        Me.cmdModificaCategoria.Size = New System.Drawing.Size(85, 25)
        Me.cmdModificaCategoria.TabIndex = 17
        Me.cmdModificaCategoria.Text = "Modifica"
        '
        'cmdEliminaCategoria
        '
        Me.cmdEliminaCategoria.Location = New System.Drawing.Point(170, 200)
        Me.cmdEliminaCategoria.Name = "cmdEliminaCategoria"
        Me.cmdEliminaCategoria.Size = New System.Drawing.Size(85, 25)
        Me.cmdEliminaCategoria.TabIndex = 18
        Me.cmdEliminaCategoria.Text = "Elimina"
        '
        'cmdRinominaCategoria
        '
        Me.cmdRinominaCategoria.Location = New System.Drawing.Point(265, 200)
        Me.cmdRinominaCategoria.Name = "cmdRinominaCategoria"
        Me.cmdRinominaCategoria.Size = New System.Drawing.Size(85, 25)
        Me.cmdRinominaCategoria.TabIndex = 19
        Me.cmdRinominaCategoria.Text = "Rinomina..."
        '
        'cmdPercorsiCategoria
        '
        Me.cmdPercorsiCategoria.Location = New System.Drawing.Point(170, 230)
        Me.cmdPercorsiCategoria.Name = "cmdPercorsiCategoria"
        Me.cmdPercorsiCategoria.Size = New System.Drawing.Size(85, 25)
        Me.cmdPercorsiCategoria.TabIndex = 20
        Me.cmdPercorsiCategoria.Text = "Percorsi..."
        '
        'cmdAnnullaCategoria
        '
        Me.cmdAnnullaCategoria.Location = New System.Drawing.Point(265, 230)
        Me.cmdAnnullaCategoria.Name = "cmdAnnullaCategoria"
        Me.cmdAnnullaCategoria.Size = New System.Drawing.Size(85, 25)
        Me.cmdAnnullaCategoria.TabIndex = 21
        Me.cmdAnnullaCategoria.Text = "Annulla Cat..."
        '
        'cmdCategorieFiso
        '
        Me.cmdCategorieFiso.Location = New System.Drawing.Point(170, 260)
        Me.cmdCategorieFiso.Name = "cmdCategorieFiso"
        Me.cmdCategorieFiso.Size = New System.Drawing.Size(180, 25)
        Me.cmdCategorieFiso.TabIndex = 22
        Me.cmdCategorieFiso.Text = "Categorie FISO..."
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(673, 415)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 23
        Me.cmdChiudi.Text = "Chiudi"
        '
        'frmPercorsiCategorie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(760, 450)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grpPercorsi, Me.grpCategorie, Me.cmdChiudi})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPercorsiCategorie"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Percorsi e Categorie"
        Me.grpPercorsi.ResumeLayout(False)
        Me.grpCategorie.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpPercorsi As System.Windows.Forms.GroupBox
    Friend WithEvents lstPercorsi As System.Windows.Forms.ListBox
    Friend WithEvents lblNomePercorso As System.Windows.Forms.Label
    Friend WithEvents txtNomePercorso As System.Windows.Forms.TextBox
    Friend WithEvents lblLunghezza As System.Windows.Forms.Label
    Friend WithEvents txtLunghezza As System.Windows.Forms.TextBox
    Friend WithEvents lblDislivello As System.Windows.Forms.Label
    Friend WithEvents txtDislivello As System.Windows.Forms.TextBox
    Friend WithEvents cmdAggiungiPercorso As System.Windows.Forms.Button
    Friend WithEvents cmdModificaPercorso As System.Windows.Forms.Button
    Friend WithEvents cmdEliminaPercorso As System.Windows.Forms.Button
    Friend WithEvents cmdRinominaPercorso As System.Windows.Forms.Button
    Friend WithEvents cmdFrazioni As System.Windows.Forms.Button
    Friend WithEvents grpCategorie As System.Windows.Forms.GroupBox
    Friend WithEvents lstCategorie As System.Windows.Forms.ListBox
    Friend WithEvents lblNomeCategoria As System.Windows.Forms.Label
    Friend WithEvents txtNomeCategoria As System.Windows.Forms.TextBox
    Friend WithEvents lblPercorso As System.Windows.Forms.Label
    Friend WithEvents cmbPercorso As System.Windows.Forms.ComboBox
    Friend WithEvents lblQuota As System.Windows.Forms.Label
    Friend WithEvents txtQuota As System.Windows.Forms.TextBox
    Friend WithEvents lblFrazionisti As System.Windows.Forms.Label
    Friend WithEvents udFrazionisti As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdAggiungiCategoria As System.Windows.Forms.Button
    Friend WithEvents cmdModificaCategoria As System.Windows.Forms.Button
    Friend WithEvents cmdEliminaCategoria As System.Windows.Forms.Button
    Friend WithEvents cmdRinominaCategoria As System.Windows.Forms.Button
    Friend WithEvents cmdPercorsiCategoria As System.Windows.Forms.Button
    Friend WithEvents cmdAnnullaCategoria As System.Windows.Forms.Button
    Friend WithEvents cmdCategorieFiso As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
