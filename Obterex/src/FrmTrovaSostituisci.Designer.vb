<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrovaSostituisci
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
	Public WithEvents chkMaiuscoleMinuscole As System.Windows.Forms.CheckBox
	Public WithEvents cmdSostituisciTutto As System.Windows.Forms.Button
	Public WithEvents CmdSostituisci As System.Windows.Forms.Button
	Public WithEvents CmdAnnulla As System.Windows.Forms.Button
	Public WithEvents cmdSuccessivo As System.Windows.Forms.Button
	Public WithEvents txtSostituisci As System.Windows.Forms.TextBox
	Public WithEvents txtTrova As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTrovaSostituisci))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.chkMaiuscoleMinuscole = New System.Windows.Forms.CheckBox
		Me.cmdSostituisciTutto = New System.Windows.Forms.Button
		Me.CmdSostituisci = New System.Windows.Forms.Button
		Me.CmdAnnulla = New System.Windows.Forms.Button
		Me.cmdSuccessivo = New System.Windows.Forms.Button
		Me.txtSostituisci = New System.Windows.Forms.TextBox
		Me.txtTrova = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'chkMaiuscoleMinuscole
		'
		Me.chkMaiuscoleMinuscole.BackColor = System.Drawing.SystemColors.Control
		Me.chkMaiuscoleMinuscole.Cursor = System.Windows.Forms.Cursors.Default
		Me.chkMaiuscoleMinuscole.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkMaiuscoleMinuscole.Location = New System.Drawing.Point(8, 64)
		Me.chkMaiuscoleMinuscole.Name = "chkMaiuscoleMinuscole"
		Me.chkMaiuscoleMinuscole.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chkMaiuscoleMinuscole.Size = New System.Drawing.Size(193, 17)
		Me.chkMaiuscoleMinuscole.TabIndex = 8
		Me.chkMaiuscoleMinuscole.Text = "Maiuscole/minuscole"
		Me.chkMaiuscoleMinuscole.UseVisualStyleBackColor = False
		'
		'cmdSostituisciTutto
		'
		Me.cmdSostituisciTutto.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSostituisciTutto.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSostituisciTutto.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSostituisciTutto.Location = New System.Drawing.Point(280, 104)
		Me.cmdSostituisciTutto.Name = "cmdSostituisciTutto"
		Me.cmdSostituisciTutto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSostituisciTutto.Size = New System.Drawing.Size(115, 25)
		Me.cmdSostituisciTutto.TabIndex = 7
		Me.cmdSostituisciTutto.Text = "SostituisciTutto"
		Me.cmdSostituisciTutto.UseVisualStyleBackColor = False
		'
		'CmdSostituisci
		'
		Me.CmdSostituisci.BackColor = System.Drawing.SystemColors.Control
		Me.CmdSostituisci.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdSostituisci.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdSostituisci.Location = New System.Drawing.Point(280, 72)
		Me.CmdSostituisci.Name = "CmdSostituisci"
		Me.CmdSostituisci.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdSostituisci.Size = New System.Drawing.Size(115, 25)
		Me.CmdSostituisci.TabIndex = 6
		Me.CmdSostituisci.Text = "Sostituisci"
		Me.CmdSostituisci.UseVisualStyleBackColor = False
		'
		'CmdAnnulla
		'
		Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAnnulla.Location = New System.Drawing.Point(280, 40)
		Me.CmdAnnulla.Name = "CmdAnnulla"
		Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAnnulla.Size = New System.Drawing.Size(115, 25)
		Me.CmdAnnulla.TabIndex = 5
		Me.CmdAnnulla.Text = "Annulla"
		Me.CmdAnnulla.UseVisualStyleBackColor = False
		'
		'cmdSuccessivo
		'
		Me.cmdSuccessivo.BackColor = System.Drawing.SystemColors.Control
		Me.cmdSuccessivo.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdSuccessivo.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdSuccessivo.Location = New System.Drawing.Point(280, 8)
		Me.cmdSuccessivo.Name = "cmdSuccessivo"
		Me.cmdSuccessivo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdSuccessivo.Size = New System.Drawing.Size(115, 25)
		Me.cmdSuccessivo.TabIndex = 4
		Me.cmdSuccessivo.Text = "Trova Successivo"
		Me.cmdSuccessivo.UseVisualStyleBackColor = False
		'
		'txtSostituisci
		'
		Me.txtSostituisci.AcceptsReturn = True
		Me.txtSostituisci.BackColor = System.Drawing.SystemColors.Window
		Me.txtSostituisci.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtSostituisci.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtSostituisci.Location = New System.Drawing.Point(88, 40)
		Me.txtSostituisci.MaxLength = 0
		Me.txtSostituisci.Name = "txtSostituisci"
		Me.txtSostituisci.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtSostituisci.Size = New System.Drawing.Size(177, 20)
		Me.txtSostituisci.TabIndex = 3
		'
		'txtTrova
		'
		Me.txtTrova.AcceptsReturn = True
		Me.txtTrova.BackColor = System.Drawing.SystemColors.Window
		Me.txtTrova.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtTrova.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtTrova.Location = New System.Drawing.Point(88, 16)
		Me.txtTrova.MaxLength = 0
		Me.txtTrova.Name = "txtTrova"
		Me.txtTrova.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtTrova.Size = New System.Drawing.Size(177, 20)
		Me.txtTrova.TabIndex = 1
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(8, 40)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(89, 17)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Sostituisce con"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(8, 16)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(65, 17)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Trova"
		'
		'FrmTrovaSostituisci
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(399, 134)
		Me.Controls.Add(Me.chkMaiuscoleMinuscole)
		Me.Controls.Add(Me.cmdSostituisciTutto)
		Me.Controls.Add(Me.CmdSostituisci)
		Me.Controls.Add(Me.CmdAnnulla)
		Me.Controls.Add(Me.cmdSuccessivo)
		Me.Controls.Add(Me.txtSostituisci)
		Me.Controls.Add(Me.txtTrova)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(744, 175)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmTrovaSostituisci"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Trova - Sostituisci"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
