<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaStaffette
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
        Me.chkPettorali = New System.Windows.Forms.CheckBox()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File Excel (nome atleta, id staffetta, nome staffetta)"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(12, 30)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(360, 20)
        Me.txtFile.TabIndex = 1
        '
        'cmdFile
        '
        Me.cmdFile.Location = New System.Drawing.Point(378, 29)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(30, 22)
        Me.cmdFile.TabIndex = 2
        Me.cmdFile.Text = "..."
        Me.cmdFile.UseVisualStyleBackColor = True
        '
        'chkPettorali
        '
        Me.chkPettorali.AutoSize = True
        Me.chkPettorali.Location = New System.Drawing.Point(12, 62)
        Me.chkPettorali.Name = "chkPettorali"
        Me.chkPettorali.TabIndex = 3
        Me.chkPettorali.Text = "Assegna i pettorali dall'id (frazione x 1000 + id)"
        Me.chkPettorali.UseVisualStyleBackColor = True
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(230, 92)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(86, 28)
        Me.cmdImporta.TabIndex = 4
        Me.cmdImporta.Text = "Importa"
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(322, 92)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(86, 28)
        Me.cmdChiudi.TabIndex = 5
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'FrmImportaStaffette
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 130)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.chkPettorali)
        Me.Controls.Add(Me.cmdFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImportaStaffette"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importa Staffette da Excel"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents chkPettorali As System.Windows.Forms.CheckBox
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
