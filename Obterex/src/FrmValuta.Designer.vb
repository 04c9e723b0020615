<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmValuta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmValuta))
        Me.cmbValuta = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbValuta2 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAbilitaValuta2 = New System.Windows.Forms.CheckBox()
        Me.txtCent = New DevAge.Windows.Forms.DevAgeNumericUpDown()
        Me.txtEuro = New DevAge.Windows.Forms.DevAgeNumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        CType(Me.txtCent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtEuro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbValuta
        '
        Me.cmbValuta.BackColor = System.Drawing.SystemColors.Window
        Me.cmbValuta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbValuta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbValuta.Items.AddRange(New Object() {"€", "CHF"})
        Me.cmbValuta.Location = New System.Drawing.Point(129, 9)
        Me.cmbValuta.Name = "cmbValuta"
        Me.cmbValuta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbValuta.Size = New System.Drawing.Size(56, 21)
        Me.cmbValuta.TabIndex = 28
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(12, 9)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(114, 21)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Valuta Principale"
        '
        'cmbValuta2
        '
        Me.cmbValuta2.BackColor = System.Drawing.SystemColors.Window
        Me.cmbValuta2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbValuta2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbValuta2.Items.AddRange(New Object() {"€", "CHF"})
        Me.cmbValuta2.Location = New System.Drawing.Point(129, 70)
        Me.cmbValuta2.Name = "cmbValuta2"
        Me.cmbValuta2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbValuta2.Size = New System.Drawing.Size(56, 21)
        Me.cmbValuta2.TabIndex = 30
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 73)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(114, 21)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "2° Valuta"
        '
        'chkAbilitaValuta2
        '
        Me.chkAbilitaValuta2.AutoSize = True
        Me.chkAbilitaValuta2.Location = New System.Drawing.Point(15, 45)
        Me.chkAbilitaValuta2.Name = "chkAbilitaValuta2"
        Me.chkAbilitaValuta2.Size = New System.Drawing.Size(164, 17)
        Me.chkAbilitaValuta2.TabIndex = 32
        Me.chkAbilitaValuta2.Text = "Abilita 2° Valuta (Ricevute,...)"
        Me.chkAbilitaValuta2.UseVisualStyleBackColor = True
        '
        'txtCent
        '
        Me.txtCent.Location = New System.Drawing.Point(145, 97)
        Me.txtCent.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtCent.Name = "txtCent"
        Me.txtCent.Size = New System.Drawing.Size(40, 20)
        Me.txtCent.TabIndex = 35
        Me.txtCent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEuro
        '
        Me.txtEuro.Location = New System.Drawing.Point(96, 97)
        Me.txtEuro.Name = "txtEuro"
        Me.txtEuro.Size = New System.Drawing.Size(43, 20)
        Me.txtEuro.TabIndex = 34
        Me.txtEuro.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Cambio: "
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(135, 97)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(14, 20)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = ","
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(15, 132)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 37
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(96, 132)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 38
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'FrmValuta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(198, 164)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.txtCent)
        Me.Controls.Add(Me.txtEuro)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.chkAbilitaValuta2)
        Me.Controls.Add(Me.cmbValuta2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbValuta)
        Me.Controls.Add(Me.Label6)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmValuta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Valuta"
        CType(Me.txtCent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtEuro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents cmbValuta As System.Windows.Forms.ComboBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents cmbValuta2 As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkAbilitaValuta2 As System.Windows.Forms.CheckBox
    Friend WithEvents txtCent As DevAge.Windows.Forms.DevAgeNumericUpDown
    Friend WithEvents txtEuro As DevAge.Windows.Forms.DevAgeNumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
