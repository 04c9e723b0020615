<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSottoClassifica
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
        Me.lblNome = New System.Windows.Forms.Label()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.lblNomeBreve = New System.Windows.Forms.Label()
        Me.txtNomeBreve = New System.Windows.Forms.TextBox()
        Me.grpFiltri = New System.Windows.Forms.GroupBox()
        Me.chkCategoria = New System.Windows.Forms.CheckBox()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.chkPercorso = New System.Windows.Forms.CheckBox()
        Me.cmbPercorso = New System.Windows.Forms.ComboBox()
        Me.chkNazione = New System.Windows.Forms.CheckBox()
        Me.txtNazione = New System.Windows.Forms.TextBox()
        Me.chkNazioneSocieta = New System.Windows.Forms.CheckBox()
        Me.txtNazioneSocieta = New System.Windows.Forms.TextBox()
        Me.chkRegione = New System.Windows.Forms.CheckBox()
        Me.txtRegione = New System.Windows.Forms.TextBox()
        Me.chkSocieta = New System.Windows.Forms.CheckBox()
        Me.txtNazioneSoc = New System.Windows.Forms.TextBox()
        Me.nudSocieta = New System.Windows.Forms.NumericUpDown()
        Me.chkData = New System.Windows.Forms.CheckBox()
        Me.dtDa = New System.Windows.Forms.DateTimePicker()
        Me.lblA = New System.Windows.Forms.Label()
        Me.dtA = New System.Windows.Forms.DateTimePicker()
        Me.chkSesso = New System.Windows.Forms.CheckBox()
        Me.chkMaschio = New System.Windows.Forms.CheckBox()
        Me.chkFemmina = New System.Windows.Forms.CheckBox()
        Me.grpClassifica = New System.Windows.Forms.GroupBox()
        Me.chkClassificaGenerale = New System.Windows.Forms.CheckBox()
        Me.chkClassificaPunti = New System.Windows.Forms.CheckBox()
        Me.chkRicalcolaPunti = New System.Windows.Forms.CheckBox()
        Me.cmbPunteggio = New System.Windows.Forms.ComboBox()
        Me.cmbPercorsoPunteggio = New System.Windows.Forms.ComboBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.grpFiltri.SuspendLayout()
        Me.grpClassifica.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblNome
        '
        Me.lblNome.Location = New System.Drawing.Point(12, 15)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(95, 16)
        Me.lblNome.Text = "Nome"
        '
        'txtNome
        '
        Me.txtNome.Location = New System.Drawing.Point(110, 12)
        Me.txtNome.Name = "txtNome"
        Me.txtNome.Size = New System.Drawing.Size(308, 20)
        Me.txtNome.TabIndex = 0
        '
        'lblNomeBreve
        '
        Me.lblNomeBreve.Location = New System.Drawing.Point(12, 41)
        Me.lblNomeBreve.Name = "lblNomeBreve"
        Me.lblNomeBreve.Size = New System.Drawing.Size(95, 16)
        Me.lblNomeBreve.Text = "Nome breve"
        '
        'txtNomeBreve
        '
        Me.txtNomeBreve.Location = New System.Drawing.Point(110, 38)
        Me.txtNomeBreve.Name = "txtNomeBreve"
        Me.txtNomeBreve.Size = New System.Drawing.Size(120, 20)
        Me.txtNomeBreve.TabIndex = 1
        '
        'grpFiltri
        '
        Me.grpFiltri.Location = New System.Drawing.Point(12, 66)
        Me.grpFiltri.Name = "grpFiltri"
        Me.grpFiltri.Size = New System.Drawing.Size(406, 234)
        Me.grpFiltri.TabIndex = 2
        Me.grpFiltri.Text = "Filtri"
        '
        'chkCategoria
        '
        Me.chkCategoria.Location = New System.Drawing.Point(10, 20)
        Me.chkCategoria.Name = "chkCategoria"
        Me.chkCategoria.Size = New System.Drawing.Size(115, 20)
        Me.chkCategoria.TabIndex = 3
        Me.chkCategoria.Text = "Categoria"
        Me.chkCategoria.UseVisualStyleBackColor = True
        '
        'cmbCategoria
        '
        Me.cmbCategoria.Location = New System.Drawing.Point(130, 19)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(150, 21)
        Me.cmbCategoria.TabIndex = 4
        '
        'chkPercorso
        '
        Me.chkPercorso.Location = New System.Drawing.Point(10, 46)
        Me.chkPercorso.Name = "chkPercorso"
        Me.chkPercorso.Size = New System.Drawing.Size(115, 20)
        Me.chkPercorso.TabIndex = 5
        Me.chkPercorso.Text = "Percorso"
        Me.chkPercorso.UseVisualStyleBackColor = True
        '
        'cmbPercorso
        '
        Me.cmbPercorso.Location = New System.Drawing.Point(130, 45)
        Me.cmbPercorso.Name = "cmbPercorso"
        Me.cmbPercorso.Size = New System.Drawing.Size(150, 21)
        Me.cmbPercorso.TabIndex = 6
        '
        'chkNazione
        '
        Me.chkNazione.Location = New System.Drawing.Point(10, 72)
        Me.chkNazione.Name = "chkNazione"
        Me.chkNazione.Size = New System.Drawing.Size(115, 20)
        Me.chkNazione.TabIndex = 7
        Me.chkNazione.Text = "Nazione"
        Me.chkNazione.UseVisualStyleBackColor = True
        '
        'txtNazione
        '
        Me.txtNazione.Location = New System.Drawing.Point(130, 71)
        Me.txtNazione.Name = "txtNazione"
        Me.txtNazione.Size = New System.Drawing.Size(60, 20)
        Me.txtNazione.TabIndex = 8
        '
        'chkNazioneSocieta
        '
        Me.chkNazioneSocieta.Location = New System.Drawing.Point(10, 98)
        Me.chkNazioneSocieta.Name = "chkNazioneSocieta"
        Me.chkNazioneSocieta.Size = New System.Drawing.Size(115, 20)
        Me.chkNazioneSocieta.TabIndex = 9
        Me.chkNazioneSocieta.Text = "Nazione società"
        Me.chkNazioneSocieta.UseVisualStyleBackColor = True
        '
        'txtNazioneSocieta
        '
        Me.txtNazioneSocieta.Location = New System.Drawing.Point(130, 97)
        Me.txtNazioneSocieta.Name = "txtNazioneSocieta"
        Me.txtNazioneSocieta.Size = New System.Drawing.Size(60, 20)
        Me.txtNazioneSocieta.TabIndex = 10
        '
        'chkRegione
        '
        Me.chkRegione.Location = New System.Drawing.Point(10, 124)
        Me.chkRegione.Name = "chkRegione"
        Me.chkRegione.Size = New System.Drawing.Size(115, 20)
        Me.chkRegione.TabIndex = 11
        Me.chkRegione.Text = "Regione"
        Me.chkRegione.UseVisualStyleBackColor = True
        '
        'txtRegione
        '
        Me.txtRegione.Location = New System.Drawing.Point(130, 123)
        Me.txtRegione.Name = "txtRegione"
        Me.txtRegione.Size = New System.Drawing.Size(60, 20)
        Me.txtRegione.TabIndex = 12
        '
        'chkSocieta
        '
        Me.chkSocieta.Location = New System.Drawing.Point(10, 150)
        Me.chkSocieta.Name = "chkSocieta"
        Me.chkSocieta.Size = New System.Drawing.Size(115, 20)
        Me.chkSocieta.TabIndex = 13
        Me.chkSocieta.Text = "Società"
        Me.chkSocieta.UseVisualStyleBackColor = True
        '
        'txtNazioneSoc
        '
        Me.txtNazioneSoc.Location = New System.Drawing.Point(130, 149)
        Me.txtNazioneSoc.Name = "txtNazioneSoc"
        Me.txtNazioneSoc.Size = New System.Drawing.Size(60, 20)
        Me.txtNazioneSoc.TabIndex = 14
        '
        'nudSocieta
        '
        Me.nudSocieta.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudSocieta.Location = New System.Drawing.Point(200, 149)
        Me.nudSocieta.Name = "nudSocieta"
        Me.nudSocieta.Size = New System.Drawing.Size(80, 20)
        Me.nudSocieta.TabIndex = 15
        '
        'chkData
        '
        Me.chkData.Location = New System.Drawing.Point(10, 176)
        Me.chkData.Name = "chkData"
        Me.chkData.Size = New System.Drawing.Size(115, 20)
        Me.chkData.TabIndex = 16
        Me.chkData.Text = "Nati dal"
        Me.chkData.UseVisualStyleBackColor = True
        '
        'dtDa
        '
        Me.dtDa.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtDa.Location = New System.Drawing.Point(130, 175)
        Me.dtDa.Name = "dtDa"
        Me.dtDa.Size = New System.Drawing.Size(110, 20)
        Me.dtDa.TabIndex = 17
        '
        'lblA
        '
        Me.lblA.Location = New System.Drawing.Point(246, 178)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(20, 16)
        Me.lblA.Text = "al"
        '
        'dtA
        '
        Me.dtA.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtA.Location = New System.Drawing.Point(270, 175)
        Me.dtA.Name = "dtA"
        Me.dtA.Size = New System.Drawing.Size(110, 20)
        Me.dtA.TabIndex = 18
        '
        'chkSesso
        '
        Me.chkSesso.Location = New System.Drawing.Point(10, 202)
        Me.chkSesso.Name = "chkSesso"
        Me.chkSesso.Size = New System.Drawing.Size(115, 20)
        Me.chkSesso.TabIndex = 19
        Me.chkSesso.Text = "Sesso"
        Me.chkSesso.UseVisualStyleBackColor = True
        '
        'chkMaschio
        '
        Me.chkMaschio.Location = New System.Drawing.Point(130, 202)
        Me.chkMaschio.Name = "chkMaschio"
        Me.chkMaschio.Size = New System.Drawing.Size(55, 20)
        Me.chkMaschio.TabIndex = 20
        Me.chkMaschio.Text = "M"
        Me.chkMaschio.UseVisualStyleBackColor = True
        '
        'chkFemmina
        '
        Me.chkFemmina.Location = New System.Drawing.Point(190, 202)
        Me.chkFemmina.Name = "chkFemmina"
        Me.chkFemmina.Size = New System.Drawing.Size(55, 20)
        Me.chkFemmina.TabIndex = 21
        Me.chkFemmina.Text = "F"
        Me.chkFemmina.UseVisualStyleBackColor = True
        '
        'grpClassifica
        '
        Me.grpClassifica.Location = New System.Drawing.Point(12, 306)
        Me.grpClassifica.Name = "grpClassifica"
        Me.grpClassifica.Size = New System.Drawing.Size(406, 76)
        Me.grpClassifica.TabIndex = 22
        Me.grpClassifica.Text = "Classifica"
        '
        'chkClassificaGenerale
        '
        Me.chkClassificaGenerale.Location = New System.Drawing.Point(10, 20)
        Me.chkClassificaGenerale.Name = "chkClassificaGenerale"
        Me.chkClassificaGenerale.Size = New System.Drawing.Size(190, 20)
        Me.chkClassificaGenerale.TabIndex = 23
        Me.chkClassificaGenerale.Text = "Classifica generale"
        Me.chkClassificaGenerale.UseVisualStyleBackColor = True
        '
        'chkClassificaPunti
        '
        Me.chkClassificaPunti.Location = New System.Drawing.Point(210, 20)
        Me.chkClassificaPunti.Name = "chkClassificaPunti"
        Me.chkClassificaPunti.Size = New System.Drawing.Size(190, 20)
        Me.chkClassificaPunti.TabIndex = 24
        Me.chkClassificaPunti.Text = "Classifica a punti"
        Me.chkClassificaPunti.UseVisualStyleBackColor = True
        '
        'chkRicalcolaPunti
        '
        Me.chkRicalcolaPunti.Location = New System.Drawing.Point(10, 46)
        Me.chkRicalcolaPunti.Name = "chkRicalcolaPunti"
        Me.chkRicalcolaPunti.Size = New System.Drawing.Size(115, 20)
        Me.chkRicalcolaPunti.TabIndex = 25
        Me.chkRicalcolaPunti.Text = "Ricalcola punti"
        Me.chkRicalcolaPunti.UseVisualStyleBackColor = True
        '
        'cmbPunteggio
        '
        Me.cmbPunteggio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPunteggio.Location = New System.Drawing.Point(130, 45)
        Me.cmbPunteggio.Name = "cmbPunteggio"
        Me.cmbPunteggio.Size = New System.Drawing.Size(130, 21)
        Me.cmbPunteggio.TabIndex = 26
        '
        'cmbPercorsoPunteggio
        '
        Me.cmbPercorsoPunteggio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPercorsoPunteggio.Location = New System.Drawing.Point(270, 45)
        Me.cmbPercorsoPunteggio.Name = "cmbPercorsoPunteggio"
        Me.cmbPercorsoPunteggio.Size = New System.Drawing.Size(110, 21)
        Me.cmbPercorsoPunteggio.TabIndex = 27
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(262, 390)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 28
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(343, 390)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 29
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'FrmSottoClassifica
        '
        Me.CancelButton = Me.cmdAnnulla
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(430, 425)
        Me.grpFiltri.Controls.Add(Me.chkCategoria)
        Me.grpFiltri.Controls.Add(Me.cmbCategoria)
        Me.grpFiltri.Controls.Add(Me.chkPercorso)
        Me.grpFiltri.Controls.Add(Me.cmbPercorso)
        Me.grpFiltri.Controls.Add(Me.chkNazione)
        Me.grpFiltri.Controls.Add(Me.txtNazione)
        Me.grpFiltri.Controls.Add(Me.chkNazioneSocieta)
        Me.grpFiltri.Controls.Add(Me.txtNazioneSocieta)
        Me.grpFiltri.Controls.Add(Me.chkRegione)
        Me.grpFiltri.Controls.Add(Me.txtRegione)
        Me.grpFiltri.Controls.Add(Me.chkSocieta)
        Me.grpFiltri.Controls.Add(Me.txtNazioneSoc)
        Me.grpFiltri.Controls.Add(Me.nudSocieta)
        Me.grpFiltri.Controls.Add(Me.chkData)
        Me.grpFiltri.Controls.Add(Me.dtDa)
        Me.grpFiltri.Controls.Add(Me.lblA)
        Me.grpFiltri.Controls.Add(Me.dtA)
        Me.grpFiltri.Controls.Add(Me.chkSesso)
        Me.grpFiltri.Controls.Add(Me.chkMaschio)
        Me.grpFiltri.Controls.Add(Me.chkFemmina)
        Me.grpClassifica.Controls.Add(Me.chkClassificaGenerale)
        Me.grpClassifica.Controls.Add(Me.chkClassificaPunti)
        Me.grpClassifica.Controls.Add(Me.chkRicalcolaPunti)
        Me.grpClassifica.Controls.Add(Me.cmbPunteggio)
        Me.grpClassifica.Controls.Add(Me.cmbPercorsoPunteggio)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.txtNome)
        Me.Controls.Add(Me.lblNomeBreve)
        Me.Controls.Add(Me.txtNomeBreve)
        Me.Controls.Add(Me.grpFiltri)
        Me.Controls.Add(Me.grpClassifica)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSottoClassifica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Sotto Classifica"
        Me.grpFiltri.ResumeLayout(False)
        Me.grpFiltri.PerformLayout()
        Me.grpClassifica.ResumeLayout(False)
        Me.grpClassifica.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents txtNome As System.Windows.Forms.TextBox
    Friend WithEvents lblNomeBreve As System.Windows.Forms.Label
    Friend WithEvents txtNomeBreve As System.Windows.Forms.TextBox
    Friend WithEvents grpFiltri As System.Windows.Forms.GroupBox
    Friend WithEvents chkCategoria As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents chkPercorso As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPercorso As System.Windows.Forms.ComboBox
    Friend WithEvents chkNazione As System.Windows.Forms.CheckBox
    Friend WithEvents txtNazione As System.Windows.Forms.TextBox
    Friend WithEvents chkNazioneSocieta As System.Windows.Forms.CheckBox
    Friend WithEvents txtNazioneSocieta As System.Windows.Forms.TextBox
    Friend WithEvents chkRegione As System.Windows.Forms.CheckBox
    Friend WithEvents txtRegione As System.Windows.Forms.TextBox
    Friend WithEvents chkSocieta As System.Windows.Forms.CheckBox
    Friend WithEvents txtNazioneSoc As System.Windows.Forms.TextBox
    Friend WithEvents nudSocieta As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkData As System.Windows.Forms.CheckBox
    Friend WithEvents dtDa As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents dtA As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkSesso As System.Windows.Forms.CheckBox
    Friend WithEvents chkMaschio As System.Windows.Forms.CheckBox
    Friend WithEvents chkFemmina As System.Windows.Forms.CheckBox
    Friend WithEvents grpClassifica As System.Windows.Forms.GroupBox
    Friend WithEvents chkClassificaGenerale As System.Windows.Forms.CheckBox
    Friend WithEvents chkClassificaPunti As System.Windows.Forms.CheckBox
    Friend WithEvents chkRicalcolaPunti As System.Windows.Forms.CheckBox
    Friend WithEvents cmbPunteggio As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPercorsoPunteggio As System.Windows.Forms.ComboBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
