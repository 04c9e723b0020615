<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPenalita
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPenalita))
		Me.txtPenalita = New System.Windows.Forms.TextBox
		Me.txtAbbuono = New System.Windows.Forms.TextBox
		Me.txtAttraversamenti = New System.Windows.Forms.TextBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.lblAbbuono = New System.Windows.Forms.Label
		Me.Label19 = New System.Windows.Forms.Label
		Me.cmdOk = New System.Windows.Forms.Button
		Me.cmdAnnulla = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'txtPenalita
		'
		Me.txtPenalita.AcceptsReturn = True
		Me.txtPenalita.BackColor = System.Drawing.SystemColors.Window
		Me.txtPenalita.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtPenalita.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtPenalita.Location = New System.Drawing.Point(126, 12)
		Me.txtPenalita.MaxLength = 0
		Me.txtPenalita.Name = "txtPenalita"
		Me.txtPenalita.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtPenalita.Size = New System.Drawing.Size(57, 20)
		Me.txtPenalita.TabIndex = 135
		'
		'txtAbbuono
		'
		Me.txtAbbuono.AcceptsReturn = True
		Me.txtAbbuono.BackColor = System.Drawing.SystemColors.Window
		Me.txtAbbuono.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAbbuono.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAbbuono.Location = New System.Drawing.Point(126, 38)
		Me.txtAbbuono.MaxLength = 8
		Me.txtAbbuono.Name = "txtAbbuono"
		Me.txtAbbuono.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAbbuono.Size = New System.Drawing.Size(57, 20)
		Me.txtAbbuono.TabIndex = 136
		'
		'txtAttraversamenti
		'
		Me.txtAttraversamenti.AcceptsReturn = True
		Me.txtAttraversamenti.BackColor = System.Drawing.SystemColors.Window
		Me.txtAttraversamenti.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtAttraversamenti.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtAttraversamenti.Location = New System.Drawing.Point(126, 64)
		Me.txtAttraversamenti.MaxLength = 0
		Me.txtAttraversamenti.Name = "txtAttraversamenti"
		Me.txtAttraversamenti.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtAttraversamenti.Size = New System.Drawing.Size(57, 20)
		Me.txtAttraversamenti.TabIndex = 137
		'
		'Label17
		'
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(18, 15)
		Me.Label17.Name = "Label17"
		Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label17.Size = New System.Drawing.Size(66, 17)
		Me.Label17.TabIndex = 140
		Me.Label17.Text = "Penalità"
		'
		'lblAbbuono
		'
		Me.lblAbbuono.BackColor = System.Drawing.SystemColors.Control
		Me.lblAbbuono.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblAbbuono.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblAbbuono.Location = New System.Drawing.Point(18, 41)
		Me.lblAbbuono.Name = "lblAbbuono"
		Me.lblAbbuono.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblAbbuono.Size = New System.Drawing.Size(58, 17)
		Me.lblAbbuono.TabIndex = 139
		Me.lblAbbuono.Text = "Abbuono"
		'
		'Label19
		'
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(18, 67)
		Me.Label19.Name = "Label19"
		Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label19.Size = New System.Drawing.Size(109, 17)
		Me.Label19.TabIndex = 138
		Me.Label19.Text = "Attraversamenti"
		'
		'cmdOk
		'
		Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
		Me.cmdOk.Location = New System.Drawing.Point(12, 99)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.Size = New System.Drawing.Size(75, 23)
		Me.cmdOk.TabIndex = 141
		Me.cmdOk.Text = "Ok"
		Me.cmdOk.UseVisualStyleBackColor = True
		'
		'cmdAnnulla
		'
		Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdAnnulla.Location = New System.Drawing.Point(108, 99)
		Me.cmdAnnulla.Name = "cmdAnnulla"
		Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
		Me.cmdAnnulla.TabIndex = 142
		Me.cmdAnnulla.Text = "Annulla"
		Me.cmdAnnulla.UseVisualStyleBackColor = True
		'
		'FrmPenalita
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(196, 127)
		Me.Controls.Add(Me.cmdAnnulla)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.txtPenalita)
		Me.Controls.Add(Me.txtAbbuono)
		Me.Controls.Add(Me.txtAttraversamenti)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.lblAbbuono)
		Me.Controls.Add(Me.Label19)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmPenalita"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Penalità"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Public WithEvents txtPenalita As System.Windows.Forms.TextBox
	Public WithEvents txtAbbuono As System.Windows.Forms.TextBox
	Public WithEvents txtAttraversamenti As System.Windows.Forms.TextBox
	Public WithEvents Label17 As System.Windows.Forms.Label
	Public WithEvents lblAbbuono As System.Windows.Forms.Label
	Public WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents cmdOk As System.Windows.Forms.Button
	Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
#End Region
End Class
