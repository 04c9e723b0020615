<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrdineStampaGriglia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOrdineStampaGriglia))
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optOrdineInGriglia = New System.Windows.Forms.RadioButton()
        Me.optTempoQualificazione = New System.Windows.Forms.RadioButton()
        Me.optTempoPartenza = New System.Windows.Forms.RadioButton()
        Me.optPettorale = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optTipoGrafico = New System.Windows.Forms.RadioButton()
        Me.optTipoLista = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optPosizioneSinistra = New System.Windows.Forms.RadioButton()
        Me.optPosizioneDestra = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.udAtletiPerRiga = New System.Windows.Forms.NumericUpDown()
        Me.chkOrdineInverso = New System.Windows.Forms.CheckBox()
        Me.chkUnicaLista = New System.Windows.Forms.CheckBox()
        Me.chkStampaTempo = New System.Windows.Forms.CheckBox()
        Me.chkStampaPercorso = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.udAtletiPerRiga, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(339, 250)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(112, 23)
        Me.cmdStampa.TabIndex = 3
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optOrdineInGriglia)
        Me.GroupBox1.Controls.Add(Me.optTempoQualificazione)
        Me.GroupBox1.Controls.Add(Me.optTempoPartenza)
        Me.GroupBox1.Controls.Add(Me.optPettorale)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(240, 145)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Ordine"
        '
        'optOrdineInGriglia
        '
        Me.optOrdineInGriglia.AutoSize = True
        Me.optOrdineInGriglia.Location = New System.Drawing.Point(19, 90)
        Me.optOrdineInGriglia.Name = "optOrdineInGriglia"
        Me.optOrdineInGriglia.Size = New System.Drawing.Size(97, 17)
        Me.optOrdineInGriglia.TabIndex = 6
        Me.optOrdineInGriglia.Text = "Ordine in griglia"
        Me.optOrdineInGriglia.UseVisualStyleBackColor = True
        '
        'optTempoQualificazione
        '
        Me.optTempoQualificazione.AutoSize = True
        Me.optTempoQualificazione.Location = New System.Drawing.Point(19, 67)
        Me.optTempoQualificazione.Name = "optTempoQualificazione"
        Me.optTempoQualificazione.Size = New System.Drawing.Size(127, 17)
        Me.optTempoQualificazione.TabIndex = 5
        Me.optTempoQualificazione.Text = "Tempo Qualificazione"
        Me.optTempoQualificazione.UseVisualStyleBackColor = True
        '
        'optTempoPartenza
        '
        Me.optTempoPartenza.AutoSize = True
        Me.optTempoPartenza.Checked = True
        Me.optTempoPartenza.Location = New System.Drawing.Point(19, 44)
        Me.optTempoPartenza.Name = "optTempoPartenza"
        Me.optTempoPartenza.Size = New System.Drawing.Size(103, 17)
        Me.optTempoPartenza.TabIndex = 4
        Me.optTempoPartenza.TabStop = True
        Me.optTempoPartenza.Text = "Tempo Partenza"
        Me.optTempoPartenza.UseVisualStyleBackColor = True
        '
        'optPettorale
        '
        Me.optPettorale.AutoSize = True
        Me.optPettorale.Location = New System.Drawing.Point(19, 20)
        Me.optPettorale.Name = "optPettorale"
        Me.optPettorale.Size = New System.Drawing.Size(67, 17)
        Me.optPettorale.TabIndex = 3
        Me.optPettorale.Text = "Pettorale"
        Me.optPettorale.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optTipoGrafico)
        Me.GroupBox2.Controls.Add(Me.optTipoLista)
        Me.GroupBox2.Location = New System.Drawing.Point(259, 13)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(193, 70)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tipo"
        '
        'optTipoGrafico
        '
        Me.optTipoGrafico.AutoSize = True
        Me.optTipoGrafico.Location = New System.Drawing.Point(6, 43)
        Me.optTipoGrafico.Name = "optTipoGrafico"
        Me.optTipoGrafico.Size = New System.Drawing.Size(59, 17)
        Me.optTipoGrafico.TabIndex = 1
        Me.optTipoGrafico.Text = "Grafico"
        Me.optTipoGrafico.UseVisualStyleBackColor = True
        '
        'optTipoLista
        '
        Me.optTipoLista.AutoSize = True
        Me.optTipoLista.Checked = True
        Me.optTipoLista.Location = New System.Drawing.Point(7, 20)
        Me.optTipoLista.Name = "optTipoLista"
        Me.optTipoLista.Size = New System.Drawing.Size(47, 17)
        Me.optTipoLista.TabIndex = 0
        Me.optTipoLista.TabStop = True
        Me.optTipoLista.Text = "Lista"
        Me.optTipoLista.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optPosizioneSinistra)
        Me.GroupBox3.Controls.Add(Me.optPosizioneDestra)
        Me.GroupBox3.Location = New System.Drawing.Point(259, 89)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(193, 68)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Posizione primo"
        '
        'optPosizioneSinistra
        '
        Me.optPosizioneSinistra.AutoSize = True
        Me.optPosizioneSinistra.Location = New System.Drawing.Point(6, 43)
        Me.optPosizioneSinistra.Name = "optPosizioneSinistra"
        Me.optPosizioneSinistra.Size = New System.Drawing.Size(59, 17)
        Me.optPosizioneSinistra.TabIndex = 1
        Me.optPosizioneSinistra.Text = "Sinistra"
        Me.optPosizioneSinistra.UseVisualStyleBackColor = True
        '
        'optPosizioneDestra
        '
        Me.optPosizioneDestra.AutoSize = True
        Me.optPosizioneDestra.Checked = True
        Me.optPosizioneDestra.Location = New System.Drawing.Point(7, 20)
        Me.optPosizioneDestra.Name = "optPosizioneDestra"
        Me.optPosizioneDestra.Size = New System.Drawing.Size(56, 17)
        Me.optPosizioneDestra.TabIndex = 0
        Me.optPosizioneDestra.TabStop = True
        Me.optPosizioneDestra.Text = "Destra"
        Me.optPosizioneDestra.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(227, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Atleti per riga (Corridoi)"
        '
        'udAtletiPerRiga
        '
        Me.udAtletiPerRiga.Location = New System.Drawing.Point(230, 191)
        Me.udAtletiPerRiga.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udAtletiPerRiga.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udAtletiPerRiga.Name = "udAtletiPerRiga"
        Me.udAtletiPerRiga.Size = New System.Drawing.Size(57, 20)
        Me.udAtletiPerRiga.TabIndex = 8
        Me.udAtletiPerRiga.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udAtletiPerRiga.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'chkOrdineInverso
        '
        Me.chkOrdineInverso.AutoSize = True
        Me.chkOrdineInverso.Location = New System.Drawing.Point(12, 193)
        Me.chkOrdineInverso.Name = "chkOrdineInverso"
        Me.chkOrdineInverso.Size = New System.Drawing.Size(95, 17)
        Me.chkOrdineInverso.TabIndex = 9
        Me.chkOrdineInverso.Text = "Ordine Inverso"
        Me.chkOrdineInverso.UseVisualStyleBackColor = True
        '
        'chkUnicaLista
        '
        Me.chkUnicaLista.AutoSize = True
        Me.chkUnicaLista.Location = New System.Drawing.Point(12, 168)
        Me.chkUnicaLista.Name = "chkUnicaLista"
        Me.chkUnicaLista.Size = New System.Drawing.Size(175, 17)
        Me.chkUnicaLista.TabIndex = 10
        Me.chkUnicaLista.Text = "Unica lista per tutte le categorie"
        Me.chkUnicaLista.UseVisualStyleBackColor = True
        '
        'chkStampaTempo
        '
        Me.chkStampaTempo.AutoSize = True
        Me.chkStampaTempo.Location = New System.Drawing.Point(12, 216)
        Me.chkStampaTempo.Name = "chkStampaTempo"
        Me.chkStampaTempo.Size = New System.Drawing.Size(94, 17)
        Me.chkStampaTempo.TabIndex = 11
        Me.chkStampaTempo.Text = "Stampa tempo"
        Me.chkStampaTempo.UseVisualStyleBackColor = True
        '
        'chkStampaPercorso
        '
        Me.chkStampaPercorso.AutoSize = True
        Me.chkStampaPercorso.Location = New System.Drawing.Point(12, 239)
        Me.chkStampaPercorso.Name = "chkStampaPercorso"
        Me.chkStampaPercorso.Size = New System.Drawing.Size(106, 17)
        Me.chkStampaPercorso.TabIndex = 12
        Me.chkStampaPercorso.Text = "Stampa percorso"
        Me.chkStampaPercorso.UseVisualStyleBackColor = True
        '
        'FrmOrdineStampaGriglia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(463, 285)
        Me.Controls.Add(Me.chkStampaPercorso)
        Me.Controls.Add(Me.chkStampaTempo)
        Me.Controls.Add(Me.chkUnicaLista)
        Me.Controls.Add(Me.chkOrdineInverso)
        Me.Controls.Add(Me.udAtletiPerRiga)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdStampa)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOrdineStampaGriglia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ordine"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.udAtletiPerRiga, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optOrdineInGriglia As System.Windows.Forms.RadioButton
    Friend WithEvents optTempoQualificazione As System.Windows.Forms.RadioButton
    Friend WithEvents optTempoPartenza As System.Windows.Forms.RadioButton
    Friend WithEvents optPettorale As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optTipoLista As System.Windows.Forms.RadioButton
    Friend WithEvents optTipoGrafico As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optPosizioneSinistra As System.Windows.Forms.RadioButton
    Friend WithEvents optPosizioneDestra As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents udAtletiPerRiga As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkOrdineInverso As System.Windows.Forms.CheckBox
    Friend WithEvents chkUnicaLista As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaTempo As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaPercorso As System.Windows.Forms.CheckBox

End Class
