<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaANTConfig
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImportaANTConfig))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblRisultatiTempo = New System.Windows.Forms.Label()
        Me.txtUrlTemp = New System.Windows.Forms.TextBox()
        Me.lblPre = New System.Windows.Forms.Label()
        Me.txtUrlPre = New System.Windows.Forms.TextBox()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmbVersion = New System.Windows.Forms.ComboBox()
        Me.chkImportaTempi = New System.Windows.Forms.CheckBox()
        Me.lblRisultati = New System.Windows.Forms.Label()
        Me.chkControllaTempo = New System.Windows.Forms.CheckBox()
        Me.chkDoppiaRisposta = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Versione"
        '
        'lblRisultatiTempo
        '
        Me.lblRisultatiTempo.AutoSize = True
        Me.lblRisultatiTempo.Location = New System.Drawing.Point(24, 49)
        Me.lblRisultatiTempo.Name = "lblRisultatiTempo"
        Me.lblRisultatiTempo.Size = New System.Drawing.Size(99, 13)
        Me.lblRisultatiTempo.TabIndex = 1
        Me.lblRisultatiTempo.Text = "Url Risultati Temp-o"
        '
        'txtUrlTemp
        '
        Me.txtUrlTemp.Location = New System.Drawing.Point(134, 46)
        Me.txtUrlTemp.Name = "txtUrlTemp"
        Me.txtUrlTemp.Size = New System.Drawing.Size(360, 20)
        Me.txtUrlTemp.TabIndex = 2
        '
        'lblPre
        '
        Me.lblPre.AutoSize = True
        Me.lblPre.Location = New System.Drawing.Point(24, 75)
        Me.lblPre.Name = "lblPre"
        Me.lblPre.Size = New System.Drawing.Size(88, 13)
        Me.lblPre.TabIndex = 4
        Me.lblPre.Text = "Url Risultati Pre-o"
        '
        'txtUrlPre
        '
        Me.txtUrlPre.Location = New System.Drawing.Point(134, 72)
        Me.txtUrlPre.Name = "txtUrlPre"
        Me.txtUrlPre.Size = New System.Drawing.Size(360, 20)
        Me.txtUrlPre.TabIndex = 3
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(329, 141)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 101
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(419, 141)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 101
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'cmbVersion
        '
        Me.cmbVersion.FormattingEnabled = True
        Me.cmbVersion.Location = New System.Drawing.Point(134, 20)
        Me.cmbVersion.Name = "cmbVersion"
        Me.cmbVersion.Size = New System.Drawing.Size(121, 21)
        Me.cmbVersion.TabIndex = 1
        '
        'chkImportaTempi
        '
        Me.chkImportaTempi.AutoSize = True
        Me.chkImportaTempi.Location = New System.Drawing.Point(27, 101)
        Me.chkImportaTempi.Name = "chkImportaTempi"
        Me.chkImportaTempi.Size = New System.Drawing.Size(162, 17)
        Me.chkImportaTempi.TabIndex = 4
        Me.chkImportaTempi.Text = "Importa Tempo Finale (Pre-o)"
        Me.chkImportaTempi.UseVisualStyleBackColor = True
        '
        'lblRisultati
        '
        Me.lblRisultati.AutoSize = True
        Me.lblRisultati.Location = New System.Drawing.Point(24, 49)
        Me.lblRisultati.Name = "lblRisultati"
        Me.lblRisultati.Size = New System.Drawing.Size(60, 13)
        Me.lblRisultati.TabIndex = 32
        Me.lblRisultati.Text = "Url Risultati"
        Me.lblRisultati.Visible = False
        '
        'chkControllaTempo
        '
        Me.chkControllaTempo.AutoSize = True
        Me.chkControllaTempo.Location = New System.Drawing.Point(27, 147)
        Me.chkControllaTempo.Name = "chkControllaTempo"
        Me.chkControllaTempo.Size = New System.Drawing.Size(138, 17)
        Me.chkControllaTempo.TabIndex = 37
        Me.chkControllaTempo.Text = "Controlla tempo risposta"
        Me.chkControllaTempo.UseVisualStyleBackColor = True
        '
        'chkDoppiaRisposta
        '
        Me.chkDoppiaRisposta.AutoSize = True
        Me.chkDoppiaRisposta.Location = New System.Drawing.Point(27, 124)
        Me.chkDoppiaRisposta.Name = "chkDoppiaRisposta"
        Me.chkDoppiaRisposta.Size = New System.Drawing.Size(141, 17)
        Me.chkDoppiaRisposta.TabIndex = 36
        Me.chkDoppiaRisposta.Text = "Controlla doppia risposta"
        Me.chkDoppiaRisposta.UseVisualStyleBackColor = True
        '
        'FrmImportaANTConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(506, 176)
        Me.Controls.Add(Me.chkControllaTempo)
        Me.Controls.Add(Me.chkDoppiaRisposta)
        Me.Controls.Add(Me.lblRisultati)
        Me.Controls.Add(Me.chkImportaTempi)
        Me.Controls.Add(Me.cmbVersion)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.txtUrlPre)
        Me.Controls.Add(Me.lblPre)
        Me.Controls.Add(Me.txtUrlTemp)
        Me.Controls.Add(Me.lblRisultatiTempo)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImportaANTConfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ANT"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblRisultatiTempo As System.Windows.Forms.Label
    Friend WithEvents txtUrlTemp As System.Windows.Forms.TextBox
    Friend WithEvents lblPre As System.Windows.Forms.Label
    Friend WithEvents txtUrlPre As System.Windows.Forms.TextBox
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmbVersion As System.Windows.Forms.ComboBox
    Friend WithEvents chkImportaTempi As System.Windows.Forms.CheckBox
    Friend WithEvents lblRisultati As System.Windows.Forms.Label
    Friend WithEvents chkControllaTempo As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoppiaRisposta As System.Windows.Forms.CheckBox
End Class
