<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStartFinish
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
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(FrmStartFinish))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optPrima = New System.Windows.Forms.RadioButton()
        Me.udStart = New System.Windows.Forms.NumericUpDown()
        Me.optNoStart = New System.Windows.Forms.RadioButton()
        Me.optStart = New System.Windows.Forms.RadioButton()
        Me.udFinish = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optUltima = New System.Windows.Forms.RadioButton()
        Me.optNoFinish = New System.Windows.Forms.RadioButton()
        Me.optFinish = New System.Windows.Forms.RadioButton()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.optStart2 = New System.Windows.Forms.RadioButton()
        Me.optStart3 = New System.Windows.Forms.RadioButton()
        Me.optFinish3 = New System.Windows.Forms.RadioButton()
        Me.optFinish2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udFinish, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optStart3)
        Me.GroupBox1.Controls.Add(Me.optStart2)
        Me.GroupBox1.Controls.Add(Me.optPrima)
        Me.GroupBox1.Controls.Add(Me.udStart)
        Me.GroupBox1.Controls.Add(Me.optNoStart)
        Me.GroupBox1.Controls.Add(Me.optStart)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(376, 142)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Tempo Start"
        '
        'optPrima
        '
        Me.optPrima.AutoSize = True
        Me.optPrima.Location = New System.Drawing.Point(20, 66)
        Me.optPrima.Name = "optPrima"
        Me.optPrima.Size = New System.Drawing.Size(198, 17)
        Me.optPrima.TabIndex = 3
        Me.optPrima.TabStop = True
        Me.optPrima.Text = "Usa tempo prima stazione come start"
        Me.optPrima.UseVisualStyleBackColor = True
        '
        'udStart
        '
        Me.udStart.Location = New System.Drawing.Point(284, 43)
        Me.udStart.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.udStart.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udStart.Name = "udStart"
        Me.udStart.Size = New System.Drawing.Size(50, 20)
        Me.udStart.TabIndex = 2
        Me.udStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udStart.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'optNoStart
        '
        Me.optNoStart.AutoSize = True
        Me.optNoStart.Location = New System.Drawing.Point(20, 43)
        Me.optNoStart.Name = "optNoStart"
        Me.optNoStart.Size = New System.Drawing.Size(249, 17)
        Me.optNoStart.TabIndex = 1
        Me.optNoStart.TabStop = True
        Me.optNoStart.Text = "Usa come tempo di partenza il tempo del punto:"
        Me.optNoStart.UseVisualStyleBackColor = True
        '
        'optStart
        '
        Me.optStart.AutoSize = True
        Me.optStart.Location = New System.Drawing.Point(20, 20)
        Me.optStart.Name = "optStart"
        Me.optStart.Size = New System.Drawing.Size(152, 17)
        Me.optStart.TabIndex = 0
        Me.optStart.TabStop = True
        Me.optStart.Text = "Usa tempo stazione di start"
        Me.optStart.UseVisualStyleBackColor = True
        '
        'udFinish
        '
        Me.udFinish.Location = New System.Drawing.Point(284, 43)
        Me.udFinish.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.udFinish.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udFinish.Name = "udFinish"
        Me.udFinish.Size = New System.Drawing.Size(50, 20)
        Me.udFinish.TabIndex = 2
        Me.udFinish.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udFinish.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optFinish3)
        Me.GroupBox2.Controls.Add(Me.optFinish2)
        Me.GroupBox2.Controls.Add(Me.optUltima)
        Me.GroupBox2.Controls.Add(Me.udFinish)
        Me.GroupBox2.Controls.Add(Me.optNoFinish)
        Me.GroupBox2.Controls.Add(Me.optFinish)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 160)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(376, 143)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tempo Finish"
        '
        'optUltima
        '
        Me.optUltima.AutoSize = True
        Me.optUltima.Location = New System.Drawing.Point(20, 66)
        Me.optUltima.Name = "optUltima"
        Me.optUltima.Size = New System.Drawing.Size(204, 17)
        Me.optUltima.TabIndex = 3
        Me.optUltima.TabStop = True
        Me.optUltima.Text = "Usa tempo ultima stazione come finish"
        Me.optUltima.UseVisualStyleBackColor = True
        '
        'optNoFinish
        '
        Me.optNoFinish.AutoSize = True
        Me.optNoFinish.Location = New System.Drawing.Point(20, 43)
        Me.optNoFinish.Name = "optNoFinish"
        Me.optNoFinish.Size = New System.Drawing.Size(234, 17)
        Me.optNoFinish.TabIndex = 1
        Me.optNoFinish.TabStop = True
        Me.optNoFinish.Text = "Usa come tempo di arrivo il tempo del punto:"
        Me.optNoFinish.UseVisualStyleBackColor = True
        '
        'optFinish
        '
        Me.optFinish.AutoSize = True
        Me.optFinish.Location = New System.Drawing.Point(20, 20)
        Me.optFinish.Name = "optFinish"
        Me.optFinish.Size = New System.Drawing.Size(156, 17)
        Me.optFinish.TabIndex = 0
        Me.optFinish.TabStop = True
        Me.optFinish.Text = "Usa tempo stazione di finish"
        Me.optFinish.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(65, 309)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(235, 309)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 3
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'optStart2
        '
        Me.optStart2.AutoSize = True
        Me.optStart2.Location = New System.Drawing.Point(20, 89)
        Me.optStart2.Name = "optStart2"
        Me.optStart2.Size = New System.Drawing.Size(214, 17)
        Me.optStart2.TabIndex = 4
        Me.optStart2.TabStop = True
        Me.optStart2.Text = "Usa tempo stazione di start2 (Obterex TS)"
        Me.optStart2.UseVisualStyleBackColor = True
        '
        'optStart3
        '
        Me.optStart3.AutoSize = True
        Me.optStart3.Location = New System.Drawing.Point(20, 112)
        Me.optStart3.Name = "optStart3"
        Me.optStart3.Size = New System.Drawing.Size(214, 17)
        Me.optStart3.TabIndex = 5
        Me.optStart3.TabStop = True
        Me.optStart3.Text = "Usa tempo stazione di start3 (Obterex TS)"
        Me.optStart3.UseVisualStyleBackColor = True
        '
        'optFinish3
        '
        Me.optFinish3.AutoSize = True
        Me.optFinish3.Location = New System.Drawing.Point(20, 112)
        Me.optFinish3.Name = "optFinish3"
        Me.optFinish3.Size = New System.Drawing.Size(218, 17)
        Me.optFinish3.TabIndex = 7
        Me.optFinish3.TabStop = True
        Me.optFinish3.Text = "Usa tempo stazione di finish3 (Obterex TS)"
        Me.optFinish3.UseVisualStyleBackColor = True
        '
        'optFinish2
        '
        Me.optFinish2.AutoSize = True
        Me.optFinish2.Location = New System.Drawing.Point(20, 89)
        Me.optFinish2.Name = "optFinish2"
        Me.optFinish2.Size = New System.Drawing.Size(218, 17)
        Me.optFinish2.TabIndex = 6
        Me.optFinish2.TabStop = True
        Me.optFinish2.Text = "Usa tempo stazione di finish2 (Obterex TS)"
        Me.optFinish2.UseVisualStyleBackColor = True
        '
        'FrmStartFinish
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 343)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmStartFinish"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Start Finish"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udFinish, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents udStart As NumericUpDown
    Friend WithEvents optNoStart As RadioButton
    Friend WithEvents optStart As RadioButton
    Friend WithEvents udFinish As NumericUpDown
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents optNoFinish As RadioButton
    Friend WithEvents optFinish As RadioButton
    Friend WithEvents cmdOk As Button
    Friend WithEvents cmdAnnulla As Button
    Friend WithEvents optPrima As RadioButton
    Friend WithEvents optUltima As RadioButton
    Friend WithEvents optStart3 As RadioButton
    Friend WithEvents optStart2 As RadioButton
    Friend WithEvents optFinish3 As RadioButton
    Friend WithEvents optFinish2 As RadioButton
End Class
