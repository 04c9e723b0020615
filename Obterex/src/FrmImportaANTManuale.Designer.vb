<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaANTManuale
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportaANTManuale))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmbVersion = New System.Windows.Forms.ComboBox()
        Me.chkImportaTempi = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbTipoFile = New System.Windows.Forms.ComboBox()
        Me.chkDoppiaRisposta = New System.Windows.Forms.CheckBox()
        Me.chkControllaTempo = New System.Windows.Forms.CheckBox()
        Me.cmdReset = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Versione"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(165, 141)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 100
        Me.cmdOk.Text = "Importa"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(246, 141)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 101
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'cmbVersion
        '
        Me.cmbVersion.FormattingEnabled = True
        Me.cmbVersion.Location = New System.Drawing.Point(88, 12)
        Me.cmbVersion.Name = "cmbVersion"
        Me.cmbVersion.Size = New System.Drawing.Size(121, 21)
        Me.cmbVersion.TabIndex = 1
        '
        'chkImportaTempi
        '
        Me.chkImportaTempi.AutoSize = True
        Me.chkImportaTempi.Location = New System.Drawing.Point(16, 69)
        Me.chkImportaTempi.Name = "chkImportaTempi"
        Me.chkImportaTempi.Size = New System.Drawing.Size(162, 17)
        Me.chkImportaTempi.TabIndex = 30
        Me.chkImportaTempi.Text = "Importa Tempo Finale (Pre-o)"
        Me.chkImportaTempi.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Tipo file"
        '
        'cmbTipoFile
        '
        Me.cmbTipoFile.FormattingEnabled = True
        Me.cmbTipoFile.Location = New System.Drawing.Point(88, 39)
        Me.cmbTipoFile.Name = "cmbTipoFile"
        Me.cmbTipoFile.Size = New System.Drawing.Size(202, 21)
        Me.cmbTipoFile.TabIndex = 2
        '
        'chkDoppiaRisposta
        '
        Me.chkDoppiaRisposta.AutoSize = True
        Me.chkDoppiaRisposta.Location = New System.Drawing.Point(16, 92)
        Me.chkDoppiaRisposta.Name = "chkDoppiaRisposta"
        Me.chkDoppiaRisposta.Size = New System.Drawing.Size(141, 17)
        Me.chkDoppiaRisposta.TabIndex = 34
        Me.chkDoppiaRisposta.Text = "Controlla doppia risposta"
        Me.chkDoppiaRisposta.UseVisualStyleBackColor = True
        '
        'chkControllaTempo
        '
        Me.chkControllaTempo.AutoSize = True
        Me.chkControllaTempo.Location = New System.Drawing.Point(16, 115)
        Me.chkControllaTempo.Name = "chkControllaTempo"
        Me.chkControllaTempo.Size = New System.Drawing.Size(138, 17)
        Me.chkControllaTempo.TabIndex = 35
        Me.chkControllaTempo.Text = "Controlla tempo risposta"
        Me.chkControllaTempo.UseVisualStyleBackColor = True
        '
        'cmdReset
        '
        Me.cmdReset.Location = New System.Drawing.Point(12, 141)
        Me.cmdReset.Name = "cmdReset"
        Me.cmdReset.Size = New System.Drawing.Size(105, 23)
        Me.cmdReset.TabIndex = 99
        Me.cmdReset.Text = "Reset Risposte"
        Me.cmdReset.UseVisualStyleBackColor = True
        '
        'FrmImportaANTManuale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(333, 176)
        Me.Controls.Add(Me.cmdReset)
        Me.Controls.Add(Me.chkControllaTempo)
        Me.Controls.Add(Me.chkDoppiaRisposta)
        Me.Controls.Add(Me.cmbTipoFile)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkImportaTempi)
        Me.Controls.Add(Me.cmbVersion)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImportaANTManuale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importa ANT"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmbVersion As System.Windows.Forms.ComboBox
    Friend WithEvents chkImportaTempi As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoFile As System.Windows.Forms.ComboBox
    Friend WithEvents chkDoppiaRisposta As System.Windows.Forms.CheckBox
    Friend WithEvents chkControllaTempo As System.Windows.Forms.CheckBox
    Friend WithEvents cmdReset As System.Windows.Forms.Button
End Class
