<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGrigliaCaccia
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGrigliaCaccia))
        Me.optGara = New System.Windows.Forms.RadioButton()
        Me.optMD = New System.Windows.Forms.RadioButton()
        Me.udGara = New System.Windows.Forms.NumericUpDown()
        Me.GruppoGara = New System.Windows.Forms.GroupBox()
        Me.optMDGenerale = New System.Windows.Forms.RadioButton()
        Me.GruppoCategorie = New System.Windows.Forms.GroupBox()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.optCategoria = New System.Windows.Forms.RadioButton()
        Me.optCategorieTutte = New System.Windows.Forms.RadioButton()
        Me.GruppoTempo = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TempoPartenza = New System.Windows.Forms.DateTimePicker()
        Me.optTutti = New System.Windows.Forms.RadioButton()
        Me.udLimiteMinuti = New System.Windows.Forms.NumericUpDown()
        Me.optFinoMinuto = New System.Windows.Forms.RadioButton()
        Me.udPosizione = New System.Windows.Forms.NumericUpDown()
        Me.optFinoPosizione = New System.Windows.Forms.RadioButton()
        Me.GruppoAltri = New System.Windows.Forms.GroupBox()
        Me.TempoLancio = New System.Windows.Forms.DateTimePicker()
        Me.udDistacco = New System.Windows.Forms.NumericUpDown()
        Me.optScaglionati = New System.Windows.Forms.RadioButton()
        Me.optLancio = New System.Windows.Forms.RadioButton()
        Me.cmdCrea = New System.Windows.Forms.Button()
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.chkPuirsuit = New System.Windows.Forms.CheckBox()
        CType(Me.udGara, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GruppoGara.SuspendLayout()
        Me.GruppoCategorie.SuspendLayout()
        Me.GruppoTempo.SuspendLayout()
        CType(Me.udLimiteMinuti, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udPosizione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GruppoAltri.SuspendLayout()
        CType(Me.udDistacco, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'optGara
        '
        Me.optGara.AutoSize = True
        Me.optGara.Checked = True
        Me.optGara.Location = New System.Drawing.Point(30, 19)
        Me.optGara.Name = "optGara"
        Me.optGara.Size = New System.Drawing.Size(210, 17)
        Me.optGara.TabIndex = 0
        Me.optGara.TabStop = True
        Me.optGara.Text = "Crea griglia da classifica di un'altra gara"
        Me.optGara.UseVisualStyleBackColor = True
        '
        'optMD
        '
        Me.optMD.AutoSize = True
        Me.optMD.Location = New System.Drawing.Point(30, 43)
        Me.optMD.Name = "optMD"
        Me.optMD.Size = New System.Drawing.Size(215, 17)
        Me.optMD.TabIndex = 1
        Me.optMD.Text = "Multidays: Crea griglia da classifica gara "
        Me.optMD.UseVisualStyleBackColor = True
        '
        'udGara
        '
        Me.udGara.Location = New System.Drawing.Point(280, 43)
        Me.udGara.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udGara.Name = "udGara"
        Me.udGara.Size = New System.Drawing.Size(59, 20)
        Me.udGara.TabIndex = 2
        Me.udGara.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udGara.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GruppoGara
        '
        Me.GruppoGara.Controls.Add(Me.optMDGenerale)
        Me.GruppoGara.Controls.Add(Me.optGara)
        Me.GruppoGara.Controls.Add(Me.udGara)
        Me.GruppoGara.Controls.Add(Me.optMD)
        Me.GruppoGara.Location = New System.Drawing.Point(12, 12)
        Me.GruppoGara.Name = "GruppoGara"
        Me.GruppoGara.Size = New System.Drawing.Size(375, 98)
        Me.GruppoGara.TabIndex = 3
        Me.GruppoGara.TabStop = False
        Me.GruppoGara.Text = "Gara"
        '
        'optMDGenerale
        '
        Me.optMDGenerale.AutoSize = True
        Me.optMDGenerale.Location = New System.Drawing.Point(30, 67)
        Me.optMDGenerale.Name = "optMDGenerale"
        Me.optMDGenerale.Size = New System.Drawing.Size(232, 17)
        Me.optMDGenerale.TabIndex = 3
        Me.optMDGenerale.Text = "Multidays: Crea griglia da classifica generale"
        Me.optMDGenerale.UseVisualStyleBackColor = True
        '
        'GruppoCategorie
        '
        Me.GruppoCategorie.Controls.Add(Me.cmbCategoria)
        Me.GruppoCategorie.Controls.Add(Me.optCategoria)
        Me.GruppoCategorie.Controls.Add(Me.optCategorieTutte)
        Me.GruppoCategorie.Location = New System.Drawing.Point(12, 116)
        Me.GruppoCategorie.Name = "GruppoCategorie"
        Me.GruppoCategorie.Size = New System.Drawing.Size(375, 87)
        Me.GruppoCategorie.TabIndex = 4
        Me.GruppoCategorie.TabStop = False
        Me.GruppoCategorie.Text = "Categorie"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(145, 51)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(194, 21)
        Me.cmbCategoria.TabIndex = 3
        '
        'optCategoria
        '
        Me.optCategoria.AutoSize = True
        Me.optCategoria.Location = New System.Drawing.Point(30, 51)
        Me.optCategoria.Name = "optCategoria"
        Me.optCategoria.Size = New System.Drawing.Size(96, 17)
        Me.optCategoria.TabIndex = 2
        Me.optCategoria.Text = "Solo categoria:"
        Me.optCategoria.UseVisualStyleBackColor = True
        '
        'optCategorieTutte
        '
        Me.optCategorieTutte.AutoSize = True
        Me.optCategorieTutte.Checked = True
        Me.optCategorieTutte.Location = New System.Drawing.Point(30, 28)
        Me.optCategorieTutte.Name = "optCategorieTutte"
        Me.optCategorieTutte.Size = New System.Drawing.Size(108, 17)
        Me.optCategorieTutte.TabIndex = 1
        Me.optCategorieTutte.TabStop = True
        Me.optCategorieTutte.Text = "Tutte le categorie"
        Me.optCategorieTutte.UseVisualStyleBackColor = True
        '
        'GruppoTempo
        '
        Me.GruppoTempo.Controls.Add(Me.Label1)
        Me.GruppoTempo.Controls.Add(Me.TempoPartenza)
        Me.GruppoTempo.Controls.Add(Me.optTutti)
        Me.GruppoTempo.Controls.Add(Me.udLimiteMinuti)
        Me.GruppoTempo.Controls.Add(Me.optFinoMinuto)
        Me.GruppoTempo.Controls.Add(Me.udPosizione)
        Me.GruppoTempo.Controls.Add(Me.optFinoPosizione)
        Me.GruppoTempo.Location = New System.Drawing.Point(12, 209)
        Me.GruppoTempo.Name = "GruppoTempo"
        Me.GruppoTempo.Size = New System.Drawing.Size(375, 126)
        Me.GruppoTempo.TabIndex = 5
        Me.GruppoTempo.TabStop = False
        Me.GruppoTempo.Text = "Tempo"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(82, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Parti dal minuto:"
        '
        'TempoPartenza
        '
        Me.TempoPartenza.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TempoPartenza.Location = New System.Drawing.Point(138, 18)
        Me.TempoPartenza.Name = "TempoPartenza"
        Me.TempoPartenza.ShowUpDown = True
        Me.TempoPartenza.Size = New System.Drawing.Size(82, 20)
        Me.TempoPartenza.TabIndex = 18
        '
        'optTutti
        '
        Me.optTutti.AutoSize = True
        Me.optTutti.Checked = True
        Me.optTutti.Location = New System.Drawing.Point(30, 44)
        Me.optTutti.Name = "optTutti"
        Me.optTutti.Size = New System.Drawing.Size(136, 17)
        Me.optTutti.TabIndex = 7
        Me.optTutti.TabStop = True
        Me.optTutti.Text = "Griglia a caccia per tutti"
        Me.optTutti.UseVisualStyleBackColor = True
        '
        'udLimiteMinuti
        '
        Me.udLimiteMinuti.Location = New System.Drawing.Point(274, 93)
        Me.udLimiteMinuti.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.udLimiteMinuti.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udLimiteMinuti.Name = "udLimiteMinuti"
        Me.udLimiteMinuti.Size = New System.Drawing.Size(59, 20)
        Me.udLimiteMinuti.TabIndex = 6
        Me.udLimiteMinuti.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udLimiteMinuti.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'optFinoMinuto
        '
        Me.optFinoMinuto.AutoSize = True
        Me.optFinoMinuto.Location = New System.Drawing.Point(30, 90)
        Me.optFinoMinuto.Name = "optFinoMinuto"
        Me.optFinoMinuto.Size = New System.Drawing.Size(166, 17)
        Me.optFinoMinuto.TabIndex = 5
        Me.optFinoMinuto.Text = "Griglia a caccia fino al minuto:"
        Me.optFinoMinuto.UseVisualStyleBackColor = True
        '
        'udPosizione
        '
        Me.udPosizione.Location = New System.Drawing.Point(274, 67)
        Me.udPosizione.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.udPosizione.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udPosizione.Name = "udPosizione"
        Me.udPosizione.Size = New System.Drawing.Size(59, 20)
        Me.udPosizione.TabIndex = 4
        Me.udPosizione.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udPosizione.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'optFinoPosizione
        '
        Me.optFinoPosizione.AutoSize = True
        Me.optFinoPosizione.Location = New System.Drawing.Point(30, 67)
        Me.optFinoPosizione.Name = "optFinoPosizione"
        Me.optFinoPosizione.Size = New System.Drawing.Size(190, 17)
        Me.optFinoPosizione.TabIndex = 1
        Me.optFinoPosizione.Text = "Griglia a caccia fino alla posizione: "
        Me.optFinoPosizione.UseVisualStyleBackColor = True
        '
        'GruppoAltri
        '
        Me.GruppoAltri.Controls.Add(Me.TempoLancio)
        Me.GruppoAltri.Controls.Add(Me.udDistacco)
        Me.GruppoAltri.Controls.Add(Me.optScaglionati)
        Me.GruppoAltri.Controls.Add(Me.optLancio)
        Me.GruppoAltri.Location = New System.Drawing.Point(12, 341)
        Me.GruppoAltri.Name = "GruppoAltri"
        Me.GruppoAltri.Size = New System.Drawing.Size(375, 90)
        Me.GruppoAltri.TabIndex = 6
        Me.GruppoAltri.TabStop = False
        Me.GruppoAltri.Text = "Partenza atleti rimanenti - non iscritti - non classificati"
        '
        'TempoLancio
        '
        Me.TempoLancio.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TempoLancio.Location = New System.Drawing.Point(251, 29)
        Me.TempoLancio.Name = "TempoLancio"
        Me.TempoLancio.ShowUpDown = True
        Me.TempoLancio.Size = New System.Drawing.Size(82, 20)
        Me.TempoLancio.TabIndex = 18
        '
        'udDistacco
        '
        Me.udDistacco.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udDistacco.Location = New System.Drawing.Point(274, 55)
        Me.udDistacco.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.udDistacco.Name = "udDistacco"
        Me.udDistacco.Size = New System.Drawing.Size(59, 20)
        Me.udDistacco.TabIndex = 6
        Me.udDistacco.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udDistacco.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'optScaglionati
        '
        Me.optScaglionati.AutoSize = True
        Me.optScaglionati.Location = New System.Drawing.Point(30, 55)
        Me.optScaglionati.Name = "optScaglionati"
        Me.optScaglionati.Size = New System.Drawing.Size(172, 17)
        Me.optScaglionati.TabIndex = 5
        Me.optScaglionati.Text = "Partono scaglionati di (secondi)"
        Me.optScaglionati.UseVisualStyleBackColor = True
        '
        'optLancio
        '
        Me.optLancio.AutoSize = True
        Me.optLancio.Checked = True
        Me.optLancio.Location = New System.Drawing.Point(30, 29)
        Me.optLancio.Name = "optLancio"
        Me.optLancio.Size = New System.Drawing.Size(105, 17)
        Me.optLancio.TabIndex = 1
        Me.optLancio.TabStop = True
        Me.optLancio.Text = "Lancio al minuto:"
        Me.optLancio.UseVisualStyleBackColor = True
        '
        'cmdCrea
        '
        Me.cmdCrea.Location = New System.Drawing.Point(292, 460)
        Me.cmdCrea.Name = "cmdCrea"
        Me.cmdCrea.Size = New System.Drawing.Size(96, 33)
        Me.cmdCrea.TabIndex = 8
        Me.cmdCrea.Text = "Crea"
        Me.cmdCrea.UseVisualStyleBackColor = True
        '
        'cmdEsci
        '
        Me.cmdEsci.Location = New System.Drawing.Point(12, 460)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(96, 33)
        Me.cmdEsci.TabIndex = 9
        Me.cmdEsci.Text = "Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'chkPuirsuit
        '
        Me.chkPuirsuit.AutoSize = True
        Me.chkPuirsuit.Checked = True
        Me.chkPuirsuit.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPuirsuit.Location = New System.Drawing.Point(12, 438)
        Me.chkPuirsuit.Name = "chkPuirsuit"
        Me.chkPuirsuit.Size = New System.Drawing.Size(200, 17)
        Me.chkPuirsuit.TabIndex = 7
        Me.chkPuirsuit.Text = "Importa tempo qualificazione (pursuit)"
        Me.chkPuirsuit.UseVisualStyleBackColor = True
        Me.chkPuirsuit.Visible = False
        '
        'FrmGrigliaCaccia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(399, 505)
        Me.Controls.Add(Me.chkPuirsuit)
        Me.Controls.Add(Me.cmdEsci)
        Me.Controls.Add(Me.cmdCrea)
        Me.Controls.Add(Me.GruppoAltri)
        Me.Controls.Add(Me.GruppoTempo)
        Me.Controls.Add(Me.GruppoCategorie)
        Me.Controls.Add(Me.GruppoGara)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGrigliaCaccia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Griglia a Caccia"
        CType(Me.udGara, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GruppoGara.ResumeLayout(False)
        Me.GruppoGara.PerformLayout()
        Me.GruppoCategorie.ResumeLayout(False)
        Me.GruppoCategorie.PerformLayout()
        Me.GruppoTempo.ResumeLayout(False)
        Me.GruppoTempo.PerformLayout()
        CType(Me.udLimiteMinuti, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udPosizione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GruppoAltri.ResumeLayout(False)
        Me.GruppoAltri.PerformLayout()
        CType(Me.udDistacco, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optGara As System.Windows.Forms.RadioButton
    Friend WithEvents optMD As System.Windows.Forms.RadioButton
    Friend WithEvents udGara As System.Windows.Forms.NumericUpDown
    Friend WithEvents GruppoGara As System.Windows.Forms.GroupBox
    Friend WithEvents GruppoCategorie As System.Windows.Forms.GroupBox
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents optCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents optCategorieTutte As System.Windows.Forms.RadioButton
    Friend WithEvents GruppoTempo As System.Windows.Forms.GroupBox
    Friend WithEvents optFinoPosizione As System.Windows.Forms.RadioButton
    Friend WithEvents udPosizione As System.Windows.Forms.NumericUpDown
    Friend WithEvents optTutti As System.Windows.Forms.RadioButton
    Friend WithEvents udLimiteMinuti As System.Windows.Forms.NumericUpDown
    Friend WithEvents optFinoMinuto As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TempoPartenza As System.Windows.Forms.DateTimePicker
    Friend WithEvents GruppoAltri As System.Windows.Forms.GroupBox
    Friend WithEvents TempoLancio As System.Windows.Forms.DateTimePicker
    Friend WithEvents udDistacco As System.Windows.Forms.NumericUpDown
    Friend WithEvents optScaglionati As System.Windows.Forms.RadioButton
    Friend WithEvents optLancio As System.Windows.Forms.RadioButton
    Friend WithEvents cmdCrea As System.Windows.Forms.Button
    Friend WithEvents optMDGenerale As System.Windows.Forms.RadioButton
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents chkPuirsuit As System.Windows.Forms.CheckBox
End Class
