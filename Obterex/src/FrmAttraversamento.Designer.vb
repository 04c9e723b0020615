<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAttraversamento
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmAttraversamento))
        Me.cmdOk = New System.Windows.Forms.Button
        Me.cmdAnnulla = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TempoMax = New System.Windows.Forms.DateTimePicker
        Me.udPunto1 = New System.Windows.Forms.NumericUpDown
        Me.udPunto2 = New System.Windows.Forms.NumericUpDown
        Me.chkAnnulla = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkUsaStart = New System.Windows.Forms.CheckBox
        Me.chkUsaFinish = New System.Windows.Forms.CheckBox
        Me.udPassaggio = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.udPunto1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udPunto2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udPassaggio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(93, 175)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 8
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(174, 175)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 9
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Codice punto di stop"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(116, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Codice punto di re-start"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(130, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Tempo massimo ammesso"
        '
        'TempoMax
        '
        Me.TempoMax.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.TempoMax.Location = New System.Drawing.Point(166, 99)
        Me.TempoMax.Name = "TempoMax"
        Me.TempoMax.ShowUpDown = True
        Me.TempoMax.Size = New System.Drawing.Size(82, 20)
        Me.TempoMax.TabIndex = 6
        '
        'udPunto1
        '
        Me.udPunto1.Location = New System.Drawing.Point(144, 13)
        Me.udPunto1.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.udPunto1.Minimum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.udPunto1.Name = "udPunto1"
        Me.udPunto1.Size = New System.Drawing.Size(40, 20)
        Me.udPunto1.TabIndex = 1
        Me.udPunto1.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'udPunto2
        '
        Me.udPunto2.Location = New System.Drawing.Point(144, 41)
        Me.udPunto2.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.udPunto2.Minimum = New Decimal(New Integer() {31, 0, 0, 0})
        Me.udPunto2.Name = "udPunto2"
        Me.udPunto2.Size = New System.Drawing.Size(40, 20)
        Me.udPunto2.TabIndex = 3
        Me.udPunto2.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'chkAnnulla
        '
        Me.chkAnnulla.Location = New System.Drawing.Point(16, 130)
        Me.chkAnnulla.Name = "chkAnnulla"
        Me.chkAnnulla.Size = New System.Drawing.Size(234, 23)
        Me.chkAnnulla.TabIndex = 7
        Me.chkAnnulla.Text = "Annulla Tratta *"
        Me.chkAnnulla.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 156)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(195, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "* (selezionare se ci sono punti intermedi)"
        '
        'chkUsaStart
        '
        Me.chkUsaStart.AutoSize = True
        Me.chkUsaStart.Location = New System.Drawing.Point(190, 14)
        Me.chkUsaStart.Name = "chkUsaStart"
        Me.chkUsaStart.Size = New System.Drawing.Size(48, 17)
        Me.chkUsaStart.TabIndex = 2
        Me.chkUsaStart.Text = "Start"
        Me.chkUsaStart.UseVisualStyleBackColor = True
        '
        'chkUsaFinish
        '
        Me.chkUsaFinish.AutoSize = True
        Me.chkUsaFinish.Location = New System.Drawing.Point(190, 40)
        Me.chkUsaFinish.Name = "chkUsaFinish"
        Me.chkUsaFinish.Size = New System.Drawing.Size(53, 17)
        Me.chkUsaFinish.TabIndex = 4
        Me.chkUsaFinish.Text = "Finish"
        Me.chkUsaFinish.UseVisualStyleBackColor = True
        '
        'udPassaggio
        '
        Me.udPassaggio.Location = New System.Drawing.Point(144, 69)
        Me.udPassaggio.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udPassaggio.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udPassaggio.Name = "udPassaggio"
        Me.udPassaggio.Size = New System.Drawing.Size(40, 20)
        Me.udPassaggio.TabIndex = 5
        Me.udPassaggio.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Passaggio"
        '
        'FrmAttraversamento
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(258, 203)
        Me.Controls.Add(Me.udPassaggio)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkUsaFinish)
        Me.Controls.Add(Me.chkUsaStart)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkAnnulla)
        Me.Controls.Add(Me.udPunto2)
        Me.Controls.Add(Me.udPunto1)
        Me.Controls.Add(Me.TempoMax)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAttraversamento"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attraversamento"
        CType(Me.udPunto1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udPunto2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udPassaggio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TempoMax As System.Windows.Forms.DateTimePicker
    Friend WithEvents udPunto1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents udPunto2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAnnulla As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkUsaStart As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsaFinish As System.Windows.Forms.CheckBox
    Friend WithEvents udPassaggio As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
