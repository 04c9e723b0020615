<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIscrizioniConfig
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCartella = New System.Windows.Forms.TextBox()
        Me.cmdCartella = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optNotifica = New System.Windows.Forms.RadioButton()
        Me.optNonImportare = New System.Windows.Forms.RadioButton()
        Me.optImportaTutto = New System.Windows.Forms.RadioButton()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cartella delle iscrizioni"
        '
        'txtCartella
        '
        Me.txtCartella.Location = New System.Drawing.Point(12, 30)
        Me.txtCartella.Name = "txtCartella"
        Me.txtCartella.Size = New System.Drawing.Size(360, 20)
        Me.txtCartella.TabIndex = 1
        '
        'cmdCartella
        '
        Me.cmdCartella.Location = New System.Drawing.Point(378, 29)
        Me.cmdCartella.Name = "cmdCartella"
        Me.cmdCartella.Size = New System.Drawing.Size(30, 22)
        Me.cmdCartella.TabIndex = 2
        Me.cmdCartella.Text = "..."
        Me.cmdCartella.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optNotifica)
        Me.GroupBox1.Controls.Add(Me.optNonImportare)
        Me.GroupBox1.Controls.Add(Me.optImportaTutto)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 60)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(396, 50)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Atleti già iscritti"
        '
        'optNotifica
        '
        Me.optNotifica.AutoSize = True
        Me.optNotifica.Location = New System.Drawing.Point(12, 20)
        Me.optNotifica.Name = "optNotifica"
        Me.optNotifica.TabIndex = 4
        Me.optNotifica.Text = "Chiedi"
        Me.optNotifica.UseVisualStyleBackColor = True
        '
        'optNonImportare
        '
        Me.optNonImportare.AutoSize = True
        Me.optNonImportare.Location = New System.Drawing.Point(120, 20)
        Me.optNonImportare.Name = "optNonImportare"
        Me.optNonImportare.TabIndex = 5
        Me.optNonImportare.Text = "Non importare"
        Me.optNonImportare.UseVisualStyleBackColor = True
        '
        'optImportaTutto
        '
        Me.optImportaTutto.AutoSize = True
        Me.optImportaTutto.Location = New System.Drawing.Point(250, 20)
        Me.optImportaTutto.Name = "optImportaTutto"
        Me.optImportaTutto.TabIndex = 6
        Me.optImportaTutto.Text = "Importa comunque"
        Me.optImportaTutto.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(230, 120)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(86, 28)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Text = "OK"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(322, 120)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(86, 28)
        Me.cmdAnnulla.TabIndex = 8
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'FrmIscrizioniConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 160)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCartella)
        Me.Controls.Add(Me.txtCartella)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmIscrizioniConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configura Obterex Iscrizioni"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCartella As System.Windows.Forms.TextBox
    Friend WithEvents cmdCartella As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optNotifica As System.Windows.Forms.RadioButton
    Friend WithEvents optNonImportare As System.Windows.Forms.RadioButton
    Friend WithEvents optImportaTutto As System.Windows.Forms.RadioButton
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
