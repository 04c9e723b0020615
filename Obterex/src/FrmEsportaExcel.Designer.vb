<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEsportaExcel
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstColonne = New System.Windows.Forms.CheckedListBox()
        Me.cmdSu = New System.Windows.Forms.Button()
        Me.cmdGiu = New System.Windows.Forms.Button()
        Me.chkIntestazione = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbConfig = New System.Windows.Forms.ComboBox()
        Me.cmdSalvaConfig = New System.Windows.Forms.Button()
        Me.cmdEliminaConfig = New System.Windows.Forms.Button()
        Me.cmdEsporta = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstColonne
        '
        Me.lstColonne.CheckOnClick = True
        Me.lstColonne.IntegralHeight = False
        Me.lstColonne.Location = New System.Drawing.Point(12, 12)
        Me.lstColonne.Name = "lstColonne"
        Me.lstColonne.Size = New System.Drawing.Size(280, 300)
        Me.lstColonne.TabIndex = 0
        '
        'cmdSu
        '
        Me.cmdSu.Location = New System.Drawing.Point(302, 12)
        Me.cmdSu.Name = "cmdSu"
        Me.cmdSu.Size = New System.Drawing.Size(86, 28)
        Me.cmdSu.TabIndex = 1
        Me.cmdSu.Text = "Su"
        Me.cmdSu.UseVisualStyleBackColor = True
        '
        'cmdGiu
        '
        Me.cmdGiu.Location = New System.Drawing.Point(302, 46)
        Me.cmdGiu.Name = "cmdGiu"
        Me.cmdGiu.Size = New System.Drawing.Size(86, 28)
        Me.cmdGiu.TabIndex = 2
        Me.cmdGiu.Text = "Giù"
        Me.cmdGiu.UseVisualStyleBackColor = True
        '
        'chkIntestazione
        '
        Me.chkIntestazione.AutoSize = True
        Me.chkIntestazione.Checked = True
        Me.chkIntestazione.Location = New System.Drawing.Point(12, 320)
        Me.chkIntestazione.Name = "chkIntestazione"
        Me.chkIntestazione.TabIndex = 3
        Me.chkIntestazione.Text = "Esporta intestazione"
        Me.chkIntestazione.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 350)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Configurazione"
        '
        'cmbConfig
        '
        Me.cmbConfig.Location = New System.Drawing.Point(100, 347)
        Me.cmbConfig.Name = "cmbConfig"
        Me.cmbConfig.Size = New System.Drawing.Size(192, 21)
        Me.cmbConfig.TabIndex = 5
        '
        'cmdSalvaConfig
        '
        Me.cmdSalvaConfig.Location = New System.Drawing.Point(302, 314)
        Me.cmdSalvaConfig.Name = "cmdSalvaConfig"
        Me.cmdSalvaConfig.Size = New System.Drawing.Size(86, 28)
        Me.cmdSalvaConfig.TabIndex = 6
        Me.cmdSalvaConfig.Text = "Salva"
        Me.cmdSalvaConfig.UseVisualStyleBackColor = True
        '
        'cmdEliminaConfig
        '
        Me.cmdEliminaConfig.Location = New System.Drawing.Point(302, 346)
        Me.cmdEliminaConfig.Name = "cmdEliminaConfig"
        Me.cmdEliminaConfig.Size = New System.Drawing.Size(86, 28)
        Me.cmdEliminaConfig.TabIndex = 7
        Me.cmdEliminaConfig.Text = "Elimina"
        Me.cmdEliminaConfig.UseVisualStyleBackColor = True
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Location = New System.Drawing.Point(210, 382)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(86, 28)
        Me.cmdEsporta.TabIndex = 8
        Me.cmdEsporta.Text = "Esporta"
        Me.cmdEsporta.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(302, 382)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(86, 28)
        Me.cmdChiudi.TabIndex = 9
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'FrmEsportaExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 420)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdEsporta)
        Me.Controls.Add(Me.cmdEliminaConfig)
        Me.Controls.Add(Me.cmdSalvaConfig)
        Me.Controls.Add(Me.cmbConfig)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkIntestazione)
        Me.Controls.Add(Me.cmdGiu)
        Me.Controls.Add(Me.cmdSu)
        Me.Controls.Add(Me.lstColonne)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEsportaExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Esportazione Excel Personalizzata"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstColonne As System.Windows.Forms.CheckedListBox
    Friend WithEvents cmdSu As System.Windows.Forms.Button
    Friend WithEvents cmdGiu As System.Windows.Forms.Button
    Friend WithEvents chkIntestazione As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbConfig As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSalvaConfig As System.Windows.Forms.Button
    Friend WithEvents cmdEliminaConfig As System.Windows.Forms.Button
    Friend WithEvents cmdEsporta As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
