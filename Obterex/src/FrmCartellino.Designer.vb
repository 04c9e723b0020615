<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmCartellino
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
	InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CmdEsci As System.Windows.Forms.Button
	Public WithEvents OptTutte As System.Windows.Forms.RadioButton
	Public WithEvents OptPettorale As System.Windows.Forms.RadioButton
	Public WithEvents CmdSocieta As System.Windows.Forms.Button
	Public WithEvents TxtSocieta As System.Windows.Forms.TextBox
	Public WithEvents TxtPettoraleMin As System.Windows.Forms.TextBox
	Public WithEvents TxtPettoraleMax As System.Windows.Forms.TextBox
	Public WithEvents OptSocieta As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents CartellaStampa As System.Windows.Forms.GroupBox
    Public WithEvents CmdStampa As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCartellino))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdEsci = New System.Windows.Forms.Button
        Me.CartellaStampa = New System.Windows.Forms.GroupBox
        Me.cmbCategoria = New System.Windows.Forms.ComboBox
        Me.optCategoria = New System.Windows.Forms.RadioButton
        Me.OptTutte = New System.Windows.Forms.RadioButton
        Me.OptPettorale = New System.Windows.Forms.RadioButton
        Me.CmdSocieta = New System.Windows.Forms.Button
        Me.TxtSocieta = New System.Windows.Forms.TextBox
        Me.TxtPettoraleMin = New System.Windows.Forms.TextBox
        Me.TxtPettoraleMax = New System.Windows.Forms.TextBox
        Me.OptSocieta = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmdStampa = New System.Windows.Forms.Button
        Me.chkStampaQR = New System.Windows.Forms.CheckBox
        Me.chkCartellinoRidotto = New System.Windows.Forms.CheckBox
        Me.chkStampaCodiceLanterne = New System.Windows.Forms.CheckBox
        Me.CartellaStampa.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(211, 178)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(97, 25)
        Me.CmdEsci.TabIndex = 200
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'CartellaStampa
        '
        Me.CartellaStampa.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaStampa.Controls.Add(Me.cmbCategoria)
        Me.CartellaStampa.Controls.Add(Me.optCategoria)
        Me.CartellaStampa.Controls.Add(Me.OptTutte)
        Me.CartellaStampa.Controls.Add(Me.OptPettorale)
        Me.CartellaStampa.Controls.Add(Me.CmdSocieta)
        Me.CartellaStampa.Controls.Add(Me.TxtSocieta)
        Me.CartellaStampa.Controls.Add(Me.TxtPettoraleMin)
        Me.CartellaStampa.Controls.Add(Me.TxtPettoraleMax)
        Me.CartellaStampa.Controls.Add(Me.OptSocieta)
        Me.CartellaStampa.Controls.Add(Me.Label1)
        Me.CartellaStampa.Controls.Add(Me.Label2)
        Me.CartellaStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaStampa.Location = New System.Drawing.Point(8, 8)
        Me.CartellaStampa.Name = "CartellaStampa"
        Me.CartellaStampa.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaStampa.Size = New System.Drawing.Size(337, 118)
        Me.CartellaStampa.TabIndex = 7
        Me.CartellaStampa.TabStop = False
        Me.CartellaStampa.Text = "Opzioni di Stampa"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(90, 89)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(211, 21)
        Me.cmbCategoria.TabIndex = 13
        '
        'optCategoria
        '
        Me.optCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.optCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCategoria.Location = New System.Drawing.Point(16, 89)
        Me.optCategoria.Name = "optCategoria"
        Me.optCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCategoria.Size = New System.Drawing.Size(89, 19)
        Me.optCategoria.TabIndex = 12
        Me.optCategoria.TabStop = True
        Me.optCategoria.Text = "&Categoria"
        Me.optCategoria.UseVisualStyleBackColor = False
        '
        'OptTutte
        '
        Me.OptTutte.BackColor = System.Drawing.SystemColors.Control
        Me.OptTutte.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptTutte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTutte.Location = New System.Drawing.Point(16, 16)
        Me.OptTutte.Name = "OptTutte"
        Me.OptTutte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptTutte.Size = New System.Drawing.Size(97, 17)
        Me.OptTutte.TabIndex = 0
        Me.OptTutte.TabStop = True
        Me.OptTutte.Text = "&Tutte"
        Me.OptTutte.UseVisualStyleBackColor = False
        '
        'OptPettorale
        '
        Me.OptPettorale.BackColor = System.Drawing.SystemColors.Control
        Me.OptPettorale.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPettorale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPettorale.Location = New System.Drawing.Point(16, 64)
        Me.OptPettorale.Name = "OptPettorale"
        Me.OptPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPettorale.Size = New System.Drawing.Size(89, 19)
        Me.OptPettorale.TabIndex = 4
        Me.OptPettorale.TabStop = True
        Me.OptPettorale.Text = "&Pettorale"
        Me.OptPettorale.UseVisualStyleBackColor = False
        '
        'CmdSocieta
        '
        Me.CmdSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSocieta.Location = New System.Drawing.Point(307, 40)
        Me.CmdSocieta.Name = "CmdSocieta"
        Me.CmdSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSocieta.Size = New System.Drawing.Size(27, 20)
        Me.CmdSocieta.TabIndex = 3
        Me.CmdSocieta.Text = "..."
        Me.CmdSocieta.UseVisualStyleBackColor = False
        '
        'TxtSocieta
        '
        Me.TxtSocieta.AcceptsReturn = True
        Me.TxtSocieta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSocieta.Enabled = False
        Me.TxtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSocieta.Location = New System.Drawing.Point(80, 40)
        Me.TxtSocieta.MaxLength = 0
        Me.TxtSocieta.Name = "TxtSocieta"
        Me.TxtSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSocieta.Size = New System.Drawing.Size(221, 20)
        Me.TxtSocieta.TabIndex = 2
        '
        'TxtPettoraleMin
        '
        Me.TxtPettoraleMin.AcceptsReturn = True
        Me.TxtPettoraleMin.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPettoraleMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPettoraleMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPettoraleMin.Location = New System.Drawing.Point(141, 66)
        Me.TxtPettoraleMin.MaxLength = 4
        Me.TxtPettoraleMin.Name = "TxtPettoraleMin"
        Me.TxtPettoraleMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPettoraleMin.Size = New System.Drawing.Size(33, 20)
        Me.TxtPettoraleMin.TabIndex = 5
        '
        'TxtPettoraleMax
        '
        Me.TxtPettoraleMax.AcceptsReturn = True
        Me.TxtPettoraleMax.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPettoraleMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPettoraleMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPettoraleMax.Location = New System.Drawing.Point(197, 66)
        Me.TxtPettoraleMax.MaxLength = 4
        Me.TxtPettoraleMax.Name = "TxtPettoraleMax"
        Me.TxtPettoraleMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPettoraleMax.Size = New System.Drawing.Size(33, 20)
        Me.TxtPettoraleMax.TabIndex = 6
        '
        'OptSocieta
        '
        Me.OptSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.OptSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSocieta.Location = New System.Drawing.Point(16, 40)
        Me.OptSocieta.Name = "OptSocieta"
        Me.OptSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSocieta.Size = New System.Drawing.Size(81, 17)
        Me.OptSocieta.TabIndex = 1
        Me.OptSocieta.TabStop = True
        Me.OptSocieta.Text = "&Società"
        Me.OptSocieta.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(117, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(25, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Da"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(181, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(17, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "A"
        '
        'CmdStampa
        '
        Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStampa.Location = New System.Drawing.Point(42, 178)
        Me.CmdStampa.Name = "CmdStampa"
        Me.CmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStampa.Size = New System.Drawing.Size(97, 25)
        Me.CmdStampa.TabIndex = 199
        Me.CmdStampa.Text = "&Stampa"
        Me.CmdStampa.UseVisualStyleBackColor = False
        '
        'chkStampaQR
        '
        Me.chkStampaQR.AutoSize = True
        Me.chkStampaQR.Location = New System.Drawing.Point(24, 132)
        Me.chkStampaQR.Name = "chkStampaQR"
        Me.chkStampaQR.Size = New System.Drawing.Size(81, 17)
        Me.chkStampaQR.TabIndex = 50
        Me.chkStampaQR.Text = "Stampa QR"
        Me.chkStampaQR.UseVisualStyleBackColor = True
        '
        'chkCartellinoRidotto
        '
        Me.chkCartellinoRidotto.AutoSize = True
        Me.chkCartellinoRidotto.Location = New System.Drawing.Point(24, 155)
        Me.chkCartellinoRidotto.Name = "chkCartellinoRidotto"
        Me.chkCartellinoRidotto.Size = New System.Drawing.Size(106, 17)
        Me.chkCartellinoRidotto.TabIndex = 52
        Me.chkCartellinoRidotto.Text = "Cartellino Ridotto"
        Me.chkCartellinoRidotto.UseVisualStyleBackColor = True
        '
        'chkStampaCodiceLanterne
        '
        Me.chkStampaCodiceLanterne.AutoSize = True
        Me.chkStampaCodiceLanterne.Enabled = False
        Me.chkStampaCodiceLanterne.Location = New System.Drawing.Point(159, 132)
        Me.chkStampaCodiceLanterne.Name = "chkStampaCodiceLanterne"
        Me.chkStampaCodiceLanterne.Size = New System.Drawing.Size(138, 17)
        Me.chkStampaCodiceLanterne.TabIndex = 51
        Me.chkStampaCodiceLanterne.Text = "Stampa codice lanterne"
        Me.chkStampaCodiceLanterne.UseVisualStyleBackColor = True
        '
        'FrmCartellino
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(353, 211)
        Me.Controls.Add(Me.chkStampaCodiceLanterne)
        Me.Controls.Add(Me.chkCartellinoRidotto)
        Me.Controls.Add(Me.chkStampaQR)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.CartellaStampa)
        Me.Controls.Add(Me.CmdStampa)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCartellino"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Cartellini"
        Me.CartellaStampa.ResumeLayout(False)
        Me.CartellaStampa.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Public WithEvents optCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents chkStampaQR As System.Windows.Forms.CheckBox
    Friend WithEvents chkCartellinoRidotto As System.Windows.Forms.CheckBox
    Friend WithEvents chkStampaCodiceLanterne As System.Windows.Forms.CheckBox
#End Region 
End Class
