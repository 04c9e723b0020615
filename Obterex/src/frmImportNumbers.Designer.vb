<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportNumbers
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportNumbers))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.optPettorale = New System.Windows.Forms.RadioButton()
        Me.optCard = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbSeparatore = New System.Windows.Forms.ComboBox()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "File"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(16, 30)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(298, 20)
        Me.txtFile.TabIndex = 1
        '
        'cmdFile
        '
        Me.cmdFile.Location = New System.Drawing.Point(320, 30)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(30, 20)
        Me.cmdFile.TabIndex = 2
        Me.cmdFile.Text = "..."
        Me.cmdFile.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.optCard)
        Me.GroupBox1.Controls.Add(Me.optPettorale)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(334, 51)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Importa"
        '
        'optPettorale
        '
        Me.optPettorale.AutoSize = True
        Me.optPettorale.Checked = True
        Me.optPettorale.Location = New System.Drawing.Point(19, 20)
        Me.optPettorale.Name = "optPettorale"
        Me.optPettorale.Size = New System.Drawing.Size(67, 17)
        Me.optPettorale.TabIndex = 0
        Me.optPettorale.TabStop = True
        Me.optPettorale.Text = "Pettorale"
        Me.optPettorale.UseVisualStyleBackColor = True
        '
        'optCard
        '
        Me.optCard.AutoSize = True
        Me.optCard.Location = New System.Drawing.Point(171, 20)
        Me.optCard.Name = "optCard"
        Me.optCard.Size = New System.Drawing.Size(87, 17)
        Me.optCard.TabIndex = 1
        Me.optCard.Text = "Numero Card"
        Me.optCard.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 123)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Separatore Testo"
        '
        'cmbSeparatore
        '
        Me.cmbSeparatore.FormattingEnabled = True
        Me.cmbSeparatore.Location = New System.Drawing.Point(124, 120)
        Me.cmbSeparatore.Name = "cmbSeparatore"
        Me.cmbSeparatore.Size = New System.Drawing.Size(88, 21)
        Me.cmbSeparatore.TabIndex = 5
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(64, 167)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(75, 23)
        Me.cmdImporta.TabIndex = 6
        Me.cmdImporta.Text = "Importa"
        Me.cmdImporta.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(219, 167)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 7
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'frmImportNumbers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(359, 204)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdImporta)
        Me.Controls.Add(Me.cmbSeparatore)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportNumbers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importa Numeri"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents optCard As System.Windows.Forms.RadioButton
    Friend WithEvents optPettorale As System.Windows.Forms.RadioButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbSeparatore As System.Windows.Forms.ComboBox
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
