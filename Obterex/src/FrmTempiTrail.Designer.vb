<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTempiTrail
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTempiTrail))
        Me.udMAX = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.udERR = New System.Windows.Forms.NumericUpDown()
        Me.CmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.udERR_R = New System.Windows.Forms.NumericUpDown()
        CType(Me.udMAX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udERR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udERR_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'udMAX
        '
        Me.udMAX.Location = New System.Drawing.Point(245, 7)
        Me.udMAX.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.udMAX.Name = "udMAX"
        Me.udMAX.Size = New System.Drawing.Size(54, 20)
        Me.udMAX.TabIndex = 0
        Me.udMAX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(164, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Tempo massimo punti a tempo (s)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(161, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Penalità tempo risposta sbagliata"
        '
        'udERR
        '
        Me.udERR.Location = New System.Drawing.Point(245, 33)
        Me.udERR.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.udERR.Name = "udERR"
        Me.udERR.Size = New System.Drawing.Size(54, 20)
        Me.udERR.TabIndex = 3
        Me.udERR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CmdOk
        '
        Me.CmdOk.Location = New System.Drawing.Point(34, 100)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.Size = New System.Drawing.Size(75, 23)
        Me.CmdOk.TabIndex = 7
        Me.CmdOk.Text = "Ok"
        Me.CmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(193, 100)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 8
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(227, 38)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Penalità tempo risposta sbagliata (Punto Normale Staffetta)"
        '
        'udERR_R
        '
        Me.udERR_R.Location = New System.Drawing.Point(245, 59)
        Me.udERR_R.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.udERR_R.Name = "udERR_R"
        Me.udERR_R.Size = New System.Drawing.Size(54, 20)
        Me.udERR_R.TabIndex = 4
        Me.udERR_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FrmTempiTrail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(320, 139)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.udERR_R)
        Me.Controls.Add(Me.udERR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.udMAX)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTempiTrail"
        Me.Text = "Tempi Penalità Trail"
        CType(Me.udMAX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udERR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udERR_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents udMAX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents udERR As System.Windows.Forms.NumericUpDown
    Friend WithEvents CmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents udERR_R As System.Windows.Forms.NumericUpDown
End Class
