<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmUtilitaTraduzioni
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProgramma = New System.Windows.Forms.TextBox()
        Me.cmdProgramma = New System.Windows.Forms.Button()
        Me.cmdEsporta = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.cmdExclude = New System.Windows.Forms.Button()
        Me.txtExclude = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Cartella file programma"
        '
        'txtProgramma
        '
        Me.txtProgramma.Enabled = False
        Me.txtProgramma.Location = New System.Drawing.Point(26, 30)
        Me.txtProgramma.Name = "txtProgramma"
        Me.txtProgramma.Size = New System.Drawing.Size(396, 20)
        Me.txtProgramma.TabIndex = 1
        '
        'cmdProgramma
        '
        Me.cmdProgramma.Location = New System.Drawing.Point(428, 30)
        Me.cmdProgramma.Name = "cmdProgramma"
        Me.cmdProgramma.Size = New System.Drawing.Size(36, 20)
        Me.cmdProgramma.TabIndex = 2
        Me.cmdProgramma.Text = "..."
        Me.cmdProgramma.UseVisualStyleBackColor = True
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Location = New System.Drawing.Point(26, 135)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(201, 23)
        Me.cmdEsporta.TabIndex = 6
        Me.cmdEsporta.Text = "Esporta Testi Mancanti"
        Me.cmdEsporta.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(26, 106)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(201, 23)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Abilita Raccolta Testi Mancanti"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(392, 183)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "Esci"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(26, 164)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(201, 23)
        Me.Button3.TabIndex = 9
        Me.Button3.Text = "Scansiona Codice Sorgente"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'cmdExclude
        '
        Me.cmdExclude.Location = New System.Drawing.Point(428, 80)
        Me.cmdExclude.Name = "cmdExclude"
        Me.cmdExclude.Size = New System.Drawing.Size(36, 20)
        Me.cmdExclude.TabIndex = 11
        Me.cmdExclude.Text = "..."
        Me.cmdExclude.UseVisualStyleBackColor = True
        '
        'txtExclude
        '
        Me.txtExclude.Enabled = False
        Me.txtExclude.Location = New System.Drawing.Point(26, 80)
        Me.txtExclude.Name = "txtExclude"
        Me.txtExclude.Size = New System.Drawing.Size(396, 20)
        Me.txtExclude.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Exclude"
        '
        'FrmUtilitaTraduzioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(491, 218)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdExclude)
        Me.Controls.Add(Me.txtExclude)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdEsporta)
        Me.Controls.Add(Me.cmdProgramma)
        Me.Controls.Add(Me.txtProgramma)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmUtilitaTraduzioni"
        Me.Text = "Utilita Traduzioni"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProgramma As System.Windows.Forms.TextBox
    Friend WithEvents cmdProgramma As System.Windows.Forms.Button
    Friend WithEvents cmdEsporta As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents cmdExclude As System.Windows.Forms.Button
    Friend WithEvents txtExclude As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
