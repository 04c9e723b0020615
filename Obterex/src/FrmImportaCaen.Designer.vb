<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaCaen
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
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optAssoluto = New System.Windows.Forms.RadioButton()
        Me.optRelativo = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.optArrivo = New System.Windows.Forms.RadioButton()
        Me.optPartenza = New System.Windows.Forms.RadioButton()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(13, 28)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(353, 20)
        Me.txtFile.TabIndex = 1
        '
        'cmdFile
        '
        Me.cmdFile.Location = New System.Drawing.Point(373, 28)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(29, 20)
        Me.cmdFile.TabIndex = 2
        Me.cmdFile.Text = "..."
        Me.cmdFile.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optAssoluto)
        Me.GroupBox2.Controls.Add(Me.optRelativo)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 54)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(389, 53)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Tempo"
        '
        'optAssoluto
        '
        Me.optAssoluto.AutoSize = True
        Me.optAssoluto.Checked = True
        Me.optAssoluto.Location = New System.Drawing.Point(20, 19)
        Me.optAssoluto.Name = "optAssoluto"
        Me.optAssoluto.TabIndex = 4
        Me.optAssoluto.Text = "Assoluto"
        Me.optAssoluto.UseVisualStyleBackColor = True
        '
        'optRelativo
        '
        Me.optRelativo.AutoSize = True
        Me.optRelativo.Location = New System.Drawing.Point(203, 19)
        Me.optRelativo.Name = "optRelativo"
        Me.optRelativo.TabIndex = 5
        Me.optRelativo.Text = "Relativo partenza"
        Me.optRelativo.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.optArrivo)
        Me.GroupBox3.Controls.Add(Me.optPartenza)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 113)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(389, 55)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Modalità"
        '
        'optArrivo
        '
        Me.optArrivo.AutoSize = True
        Me.optArrivo.Checked = True
        Me.optArrivo.Location = New System.Drawing.Point(20, 19)
        Me.optArrivo.Name = "optArrivo"
        Me.optArrivo.TabIndex = 7
        Me.optArrivo.Text = "Arrivo"
        Me.optArrivo.UseVisualStyleBackColor = True
        '
        'optPartenza
        '
        Me.optPartenza.AutoSize = True
        Me.optPartenza.Location = New System.Drawing.Point(203, 19)
        Me.optPartenza.Name = "optPartenza"
        Me.optPartenza.TabIndex = 8
        Me.optPartenza.Text = "Partenza"
        Me.optPartenza.UseVisualStyleBackColor = True
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(316, 193)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(86, 30)
        Me.cmdImporta.TabIndex = 9
        Me.cmdImporta.Text = "Importa"
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'FrmImportaCaen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(414, 235)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImportaCaen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importa RFID Caen"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optAssoluto As System.Windows.Forms.RadioButton
    Friend WithEvents optRelativo As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents optArrivo As System.Windows.Forms.RadioButton
    Friend WithEvents optPartenza As System.Windows.Forms.RadioButton
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
End Class
