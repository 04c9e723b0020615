<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaOrigare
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.numGiorno = New System.Windows.Forms.NumericUpDown()
        Me.chkGriglia = New System.Windows.Forms.CheckBox()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        CType(Me.numGiorno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File Origare"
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
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Giorno"
        '
        'numGiorno
        '
        Me.numGiorno.Minimum = 1
        Me.numGiorno.Maximum = 9
        Me.numGiorno.Value = 1
        Me.numGiorno.Location = New System.Drawing.Point(60, 62)
        Me.numGiorno.Name = "numGiorno"
        Me.numGiorno.Size = New System.Drawing.Size(50, 20)
        Me.numGiorno.TabIndex = 4
        '
        'chkGriglia
        '
        Me.chkGriglia.AutoSize = True
        Me.chkGriglia.Location = New System.Drawing.Point(12, 90)
        Me.chkGriglia.Name = "chkGriglia"
        Me.chkGriglia.TabIndex = 5
        Me.chkGriglia.Text = "Importa anche la griglia di partenza"
        Me.chkGriglia.UseVisualStyleBackColor = True
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(230, 112)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(86, 28)
        Me.cmdImporta.TabIndex = 6
        Me.cmdImporta.Text = "Importa"
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(322, 112)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(86, 28)
        Me.cmdChiudi.TabIndex = 7
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'FrmImportaOrigare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(420, 150)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.chkGriglia)
        Me.Controls.Add(Me.numGiorno)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImportaOrigare"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importa Origare"
        CType(Me.numGiorno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numGiorno As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkGriglia As System.Windows.Forms.CheckBox
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
