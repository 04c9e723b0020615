<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelPercorso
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
	Public WithEvents CmbPercorso As System.Windows.Forms.ComboBox
	Public WithEvents CmdOk As System.Windows.Forms.Button
	Public WithEvents CmdAnnulla As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelPercorso))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CmbPercorso = New System.Windows.Forms.ComboBox
		Me.CmdOk = New System.Windows.Forms.Button
		Me.CmdAnnulla = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.CmbPercorso.BackColor = System.Drawing.SystemColors.Window
		Me.CmbPercorso.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbPercorso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbPercorso.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbPercorso.Location = New System.Drawing.Point(16, 8)
		Me.CmbPercorso.Name = "CmbPercorso"
		Me.CmbPercorso.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbPercorso.Size = New System.Drawing.Size(137, 21)
		Me.CmbPercorso.TabIndex = 2
		Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOk.Location = New System.Drawing.Point(16, 48)
		Me.CmdOk.Name = "CmdOk"
		Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOk.Size = New System.Drawing.Size(57, 25)
		Me.CmdOk.TabIndex = 1
		Me.CmdOk.Text = "&Ok"
		Me.CmdOk.UseVisualStyleBackColor = False
		Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAnnulla.Location = New System.Drawing.Point(96, 48)
		Me.CmdAnnulla.Name = "CmdAnnulla"
		Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAnnulla.Size = New System.Drawing.Size(57, 25)
		Me.CmdAnnulla.TabIndex = 0
		Me.CmdAnnulla.Text = "&Annulla"
		Me.CmdAnnulla.UseVisualStyleBackColor = False
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(168, 82)
		Me.Controls.Add(Me.CmbPercorso)
		Me.Controls.Add(Me.CmdOk)
		Me.Controls.Add(Me.CmdAnnulla)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmSelPercorso"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Sel. Percorso"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
