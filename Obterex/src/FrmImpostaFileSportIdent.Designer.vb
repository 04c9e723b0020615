<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmImpostaFileSportIdent
#Region "Windows Form Designer generated code "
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
	Public WithEvents _cmdCancella_4 As System.Windows.Forms.Button
	Public WithEvents _cmdCancella_3 As System.Windows.Forms.Button
	Public WithEvents _cmdCancella_2 As System.Windows.Forms.Button
	Public WithEvents _cmdCancella_1 As System.Windows.Forms.Button
	Public WithEvents _cmdCancella_0 As System.Windows.Forms.Button
	Public WithEvents _TxtFile_4 As System.Windows.Forms.TextBox
	Public WithEvents _cmdImposta_4 As System.Windows.Forms.Button
	Public WithEvents _TxtFile_3 As System.Windows.Forms.TextBox
	Public WithEvents _cmdImposta_3 As System.Windows.Forms.Button
	Public WithEvents _TxtFile_2 As System.Windows.Forms.TextBox
	Public WithEvents _cmdImposta_2 As System.Windows.Forms.Button
	Public WithEvents _TxtFile_1 As System.Windows.Forms.TextBox
	Public WithEvents _cmdImposta_1 As System.Windows.Forms.Button
	Public WithEvents _cmdImposta_0 As System.Windows.Forms.Button
	Public WithEvents CmdAnnulla As System.Windows.Forms.Button
	Public WithEvents CmdOK As System.Windows.Forms.Button
	Public WithEvents _TxtFile_0 As System.Windows.Forms.TextBox
	Public WithEvents CmdImpostaFile As System.Windows.Forms.Button
	Public WithEvents _lblFile_4 As System.Windows.Forms.Label
	Public WithEvents _lblFile_3 As System.Windows.Forms.Label
	Public WithEvents _lblFile_2 As System.Windows.Forms.Label
	Public WithEvents _lblFile_1 As System.Windows.Forms.Label
	Public WithEvents _lblFile_0 As System.Windows.Forms.Label
	Public WithEvents TxtFile As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
	Public WithEvents cmdCancella As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents cmdImposta As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
	Public WithEvents lblFile As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmImpostaFileSportIdent))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me._cmdCancella_4 = New System.Windows.Forms.Button
		Me._cmdCancella_3 = New System.Windows.Forms.Button
		Me._cmdCancella_2 = New System.Windows.Forms.Button
		Me._cmdCancella_1 = New System.Windows.Forms.Button
		Me._cmdCancella_0 = New System.Windows.Forms.Button
		Me._cmdImposta_4 = New System.Windows.Forms.Button
		Me._cmdImposta_3 = New System.Windows.Forms.Button
		Me._cmdImposta_2 = New System.Windows.Forms.Button
		Me._cmdImposta_1 = New System.Windows.Forms.Button
		Me._cmdImposta_0 = New System.Windows.Forms.Button
		Me._TxtFile_4 = New System.Windows.Forms.TextBox
		Me._TxtFile_3 = New System.Windows.Forms.TextBox
		Me._TxtFile_2 = New System.Windows.Forms.TextBox
		Me._TxtFile_1 = New System.Windows.Forms.TextBox
		Me.CmdAnnulla = New System.Windows.Forms.Button
		Me.CmdOK = New System.Windows.Forms.Button
		Me._TxtFile_0 = New System.Windows.Forms.TextBox
		Me.CmdImpostaFile = New System.Windows.Forms.Button
		Me._lblFile_4 = New System.Windows.Forms.Label
		Me._lblFile_3 = New System.Windows.Forms.Label
		Me._lblFile_2 = New System.Windows.Forms.Label
		Me._lblFile_1 = New System.Windows.Forms.Label
		Me._lblFile_0 = New System.Windows.Forms.Label
		Me.TxtFile = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(components)
		Me.cmdCancella = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.cmdImposta = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(components)
		Me.lblFile = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(components)
		CType(Me.TxtFile, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdCancella, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdImposta, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblFile, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me._cmdCancella_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdCancella_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdCancella_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdCancella_4.Image = CType(resources.GetObject("_cmdCancella_4.Image"), System.Drawing.Image)
		Me.cmdCancella.SetIndex(Me._cmdCancella_4, CType(4, Short))
		Me._cmdCancella_4.Location = New System.Drawing.Point(442, 104)
		Me._cmdCancella_4.Name = "_cmdCancella_4"
		Me._cmdCancella_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdCancella_4.Size = New System.Drawing.Size(20, 20)
		Me._cmdCancella_4.TabIndex = 15
		Me._cmdCancella_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdCancella_4, "Cancella")
		Me._cmdCancella_4.UseVisualStyleBackColor = False
		Me._cmdCancella_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdCancella_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdCancella_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdCancella_3.Image = CType(resources.GetObject("_cmdCancella_3.Image"), System.Drawing.Image)
		Me.cmdCancella.SetIndex(Me._cmdCancella_3, CType(3, Short))
		Me._cmdCancella_3.Location = New System.Drawing.Point(442, 80)
		Me._cmdCancella_3.Name = "_cmdCancella_3"
		Me._cmdCancella_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdCancella_3.Size = New System.Drawing.Size(20, 20)
		Me._cmdCancella_3.TabIndex = 12
		Me._cmdCancella_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdCancella_3, "Cancella")
		Me._cmdCancella_3.UseVisualStyleBackColor = False
		Me._cmdCancella_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdCancella_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdCancella_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdCancella_2.Image = CType(resources.GetObject("_cmdCancella_2.Image"), System.Drawing.Image)
		Me.cmdCancella.SetIndex(Me._cmdCancella_2, CType(2, Short))
		Me._cmdCancella_2.Location = New System.Drawing.Point(442, 56)
		Me._cmdCancella_2.Name = "_cmdCancella_2"
		Me._cmdCancella_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdCancella_2.Size = New System.Drawing.Size(20, 20)
		Me._cmdCancella_2.TabIndex = 9
		Me._cmdCancella_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdCancella_2, "Cancella")
		Me._cmdCancella_2.UseVisualStyleBackColor = False
		Me._cmdCancella_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdCancella_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdCancella_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdCancella_1.Image = CType(resources.GetObject("_cmdCancella_1.Image"), System.Drawing.Image)
		Me.cmdCancella.SetIndex(Me._cmdCancella_1, CType(1, Short))
		Me._cmdCancella_1.Location = New System.Drawing.Point(442, 32)
		Me._cmdCancella_1.Name = "_cmdCancella_1"
		Me._cmdCancella_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdCancella_1.Size = New System.Drawing.Size(20, 20)
		Me._cmdCancella_1.TabIndex = 6
		Me._cmdCancella_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdCancella_1, "Cancella")
		Me._cmdCancella_1.UseVisualStyleBackColor = False
		Me._cmdCancella_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdCancella_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdCancella_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._cmdCancella_0.Image = CType(resources.GetObject("_cmdCancella_0.Image"), System.Drawing.Image)
		Me.cmdCancella.SetIndex(Me._cmdCancella_0, CType(0, Short))
		Me._cmdCancella_0.Location = New System.Drawing.Point(442, 8)
		Me._cmdCancella_0.Name = "_cmdCancella_0"
		Me._cmdCancella_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdCancella_0.Size = New System.Drawing.Size(20, 20)
		Me._cmdCancella_0.TabIndex = 3
		Me._cmdCancella_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ToolTip1.SetToolTip(Me._cmdCancella_0, "Cancella")
		Me._cmdCancella_0.UseVisualStyleBackColor = False
		Me._cmdImposta_4.BackColor = System.Drawing.SystemColors.Control
		Me._cmdImposta_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdImposta_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImposta.SetIndex(Me._cmdImposta_4, CType(4, Short))
		Me._cmdImposta_4.Location = New System.Drawing.Point(416, 104)
		Me._cmdImposta_4.Name = "_cmdImposta_4"
		Me._cmdImposta_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdImposta_4.Size = New System.Drawing.Size(24, 20)
		Me._cmdImposta_4.TabIndex = 14
		Me._cmdImposta_4.Text = "..."
		Me.ToolTip1.SetToolTip(Me._cmdImposta_4, "Seleziona file")
		Me._cmdImposta_4.UseVisualStyleBackColor = False
		Me._cmdImposta_3.BackColor = System.Drawing.SystemColors.Control
		Me._cmdImposta_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdImposta_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImposta.SetIndex(Me._cmdImposta_3, CType(3, Short))
		Me._cmdImposta_3.Location = New System.Drawing.Point(416, 80)
		Me._cmdImposta_3.Name = "_cmdImposta_3"
		Me._cmdImposta_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdImposta_3.Size = New System.Drawing.Size(24, 20)
		Me._cmdImposta_3.TabIndex = 11
		Me._cmdImposta_3.Text = "..."
		Me.ToolTip1.SetToolTip(Me._cmdImposta_3, "Seleziona file")
		Me._cmdImposta_3.UseVisualStyleBackColor = False
		Me._cmdImposta_2.BackColor = System.Drawing.SystemColors.Control
		Me._cmdImposta_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdImposta_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImposta.SetIndex(Me._cmdImposta_2, CType(2, Short))
		Me._cmdImposta_2.Location = New System.Drawing.Point(416, 56)
		Me._cmdImposta_2.Name = "_cmdImposta_2"
		Me._cmdImposta_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdImposta_2.Size = New System.Drawing.Size(24, 20)
		Me._cmdImposta_2.TabIndex = 8
		Me._cmdImposta_2.Text = "..."
		Me.ToolTip1.SetToolTip(Me._cmdImposta_2, "Seleziona file")
		Me._cmdImposta_2.UseVisualStyleBackColor = False
		Me._cmdImposta_1.BackColor = System.Drawing.SystemColors.Control
		Me._cmdImposta_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdImposta_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImposta.SetIndex(Me._cmdImposta_1, CType(1, Short))
		Me._cmdImposta_1.Location = New System.Drawing.Point(416, 32)
		Me._cmdImposta_1.Name = "_cmdImposta_1"
		Me._cmdImposta_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdImposta_1.Size = New System.Drawing.Size(24, 20)
		Me._cmdImposta_1.TabIndex = 5
		Me._cmdImposta_1.Text = "..."
		Me.ToolTip1.SetToolTip(Me._cmdImposta_1, "Seleziona file")
		Me._cmdImposta_1.UseVisualStyleBackColor = False
		Me._cmdImposta_0.BackColor = System.Drawing.SystemColors.Control
		Me._cmdImposta_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._cmdImposta_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdImposta.SetIndex(Me._cmdImposta_0, CType(0, Short))
		Me._cmdImposta_0.Location = New System.Drawing.Point(416, 8)
		Me._cmdImposta_0.Name = "_cmdImposta_0"
		Me._cmdImposta_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._cmdImposta_0.Size = New System.Drawing.Size(24, 20)
		Me._cmdImposta_0.TabIndex = 2
		Me._cmdImposta_0.Text = "..."
		Me.ToolTip1.SetToolTip(Me._cmdImposta_0, "Seleziona file")
		Me._cmdImposta_0.UseVisualStyleBackColor = False
		Me._TxtFile_4.AcceptsReturn = True
		Me._TxtFile_4.BackColor = System.Drawing.SystemColors.Window
		Me._TxtFile_4.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtFile_4.Enabled = False
		Me._TxtFile_4.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFile.SetIndex(Me._TxtFile_4, CType(4, Short))
		Me._TxtFile_4.Location = New System.Drawing.Point(40, 104)
		Me._TxtFile_4.MaxLength = 0
		Me._TxtFile_4.Name = "_TxtFile_4"
		Me._TxtFile_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtFile_4.Size = New System.Drawing.Size(369, 20)
		Me._TxtFile_4.TabIndex = 13
		Me._TxtFile_3.AcceptsReturn = True
		Me._TxtFile_3.BackColor = System.Drawing.SystemColors.Window
		Me._TxtFile_3.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtFile_3.Enabled = False
		Me._TxtFile_3.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFile.SetIndex(Me._TxtFile_3, CType(3, Short))
		Me._TxtFile_3.Location = New System.Drawing.Point(40, 80)
		Me._TxtFile_3.MaxLength = 0
		Me._TxtFile_3.Name = "_TxtFile_3"
		Me._TxtFile_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtFile_3.Size = New System.Drawing.Size(369, 20)
		Me._TxtFile_3.TabIndex = 10
		Me._TxtFile_2.AcceptsReturn = True
		Me._TxtFile_2.BackColor = System.Drawing.SystemColors.Window
		Me._TxtFile_2.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtFile_2.Enabled = False
		Me._TxtFile_2.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFile.SetIndex(Me._TxtFile_2, CType(2, Short))
		Me._TxtFile_2.Location = New System.Drawing.Point(40, 56)
		Me._TxtFile_2.MaxLength = 0
		Me._TxtFile_2.Name = "_TxtFile_2"
		Me._TxtFile_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtFile_2.Size = New System.Drawing.Size(369, 20)
		Me._TxtFile_2.TabIndex = 7
		Me._TxtFile_1.AcceptsReturn = True
		Me._TxtFile_1.BackColor = System.Drawing.SystemColors.Window
		Me._TxtFile_1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtFile_1.Enabled = False
		Me._TxtFile_1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFile.SetIndex(Me._TxtFile_1, CType(1, Short))
		Me._TxtFile_1.Location = New System.Drawing.Point(40, 32)
		Me._TxtFile_1.MaxLength = 0
		Me._TxtFile_1.Name = "_TxtFile_1"
		Me._TxtFile_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtFile_1.Size = New System.Drawing.Size(369, 20)
		Me._TxtFile_1.TabIndex = 4
		Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
		Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdAnnulla.Location = New System.Drawing.Point(384, 128)
		Me.CmdAnnulla.Name = "CmdAnnulla"
		Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdAnnulla.Size = New System.Drawing.Size(73, 25)
		Me.CmdAnnulla.TabIndex = 18
		Me.CmdAnnulla.Text = "&Annulla"
		Me.CmdAnnulla.UseVisualStyleBackColor = False
		Me.CmdOK.BackColor = System.Drawing.SystemColors.Control
		Me.CmdOK.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdOK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdOK.Location = New System.Drawing.Point(304, 128)
		Me.CmdOK.Name = "CmdOK"
		Me.CmdOK.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdOK.Size = New System.Drawing.Size(73, 25)
		Me.CmdOK.TabIndex = 16
		Me.CmdOK.Text = "&Ok"
		Me.CmdOK.UseVisualStyleBackColor = False
		Me._TxtFile_0.AcceptsReturn = True
		Me._TxtFile_0.BackColor = System.Drawing.SystemColors.Window
		Me._TxtFile_0.Cursor = System.Windows.Forms.Cursors.IBeam
		Me._TxtFile_0.Enabled = False
		Me._TxtFile_0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.TxtFile.SetIndex(Me._TxtFile_0, CType(0, Short))
		Me._TxtFile_0.Location = New System.Drawing.Point(40, 8)
		Me._TxtFile_0.MaxLength = 0
		Me._TxtFile_0.Name = "_TxtFile_0"
		Me._TxtFile_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._TxtFile_0.Size = New System.Drawing.Size(369, 20)
		Me._TxtFile_0.TabIndex = 1
		Me.CmdImpostaFile.BackColor = System.Drawing.SystemColors.Control
		Me.CmdImpostaFile.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdImpostaFile.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdImpostaFile.Location = New System.Drawing.Point(8, 128)
		Me.CmdImpostaFile.Name = "CmdImpostaFile"
		Me.CmdImpostaFile.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdImpostaFile.Size = New System.Drawing.Size(73, 25)
		Me.CmdImpostaFile.TabIndex = 0
		Me.CmdImpostaFile.Text = "&Imposta File"
		Me.CmdImpostaFile.UseVisualStyleBackColor = False
		Me.CmdImpostaFile.Visible = False
		Me._lblFile_4.BackColor = System.Drawing.SystemColors.Control
		Me._lblFile_4.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFile_4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFile.SetIndex(Me._lblFile_4, CType(4, Short))
		Me._lblFile_4.Location = New System.Drawing.Point(8, 104)
		Me._lblFile_4.Name = "_lblFile_4"
		Me._lblFile_4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFile_4.Size = New System.Drawing.Size(41, 17)
		Me._lblFile_4.TabIndex = 22
		Me._lblFile_4.Text = "File 5"
		Me._lblFile_3.BackColor = System.Drawing.SystemColors.Control
		Me._lblFile_3.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFile_3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFile.SetIndex(Me._lblFile_3, CType(3, Short))
		Me._lblFile_3.Location = New System.Drawing.Point(8, 80)
		Me._lblFile_3.Name = "_lblFile_3"
		Me._lblFile_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFile_3.Size = New System.Drawing.Size(41, 17)
		Me._lblFile_3.TabIndex = 21
		Me._lblFile_3.Text = "File 4"
		Me._lblFile_2.BackColor = System.Drawing.SystemColors.Control
		Me._lblFile_2.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFile_2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFile.SetIndex(Me._lblFile_2, CType(2, Short))
		Me._lblFile_2.Location = New System.Drawing.Point(8, 56)
		Me._lblFile_2.Name = "_lblFile_2"
		Me._lblFile_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFile_2.Size = New System.Drawing.Size(41, 17)
		Me._lblFile_2.TabIndex = 20
		Me._lblFile_2.Text = "File 3"
		Me._lblFile_1.BackColor = System.Drawing.SystemColors.Control
		Me._lblFile_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFile_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFile.SetIndex(Me._lblFile_1, CType(1, Short))
		Me._lblFile_1.Location = New System.Drawing.Point(8, 32)
		Me._lblFile_1.Name = "_lblFile_1"
		Me._lblFile_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFile_1.Size = New System.Drawing.Size(41, 17)
		Me._lblFile_1.TabIndex = 19
		Me._lblFile_1.Text = "File 2"
		Me._lblFile_0.BackColor = System.Drawing.SystemColors.Control
		Me._lblFile_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblFile_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblFile.SetIndex(Me._lblFile_0, CType(0, Short))
		Me._lblFile_0.Location = New System.Drawing.Point(8, 8)
		Me._lblFile_0.Name = "_lblFile_0"
		Me._lblFile_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblFile_0.Size = New System.Drawing.Size(41, 17)
		Me._lblFile_0.TabIndex = 17
		Me._lblFile_0.Text = "File 1"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(464, 159)
		Me.Controls.Add(Me._cmdCancella_4)
		Me.Controls.Add(Me._cmdCancella_3)
		Me.Controls.Add(Me._cmdCancella_2)
		Me.Controls.Add(Me._cmdCancella_1)
		Me.Controls.Add(Me._cmdCancella_0)
		Me.Controls.Add(Me._TxtFile_4)
		Me.Controls.Add(Me._cmdImposta_4)
		Me.Controls.Add(Me._TxtFile_3)
		Me.Controls.Add(Me._cmdImposta_3)
		Me.Controls.Add(Me._TxtFile_2)
		Me.Controls.Add(Me._cmdImposta_2)
		Me.Controls.Add(Me._TxtFile_1)
		Me.Controls.Add(Me._cmdImposta_1)
		Me.Controls.Add(Me._cmdImposta_0)
		Me.Controls.Add(Me.CmdAnnulla)
		Me.Controls.Add(Me.CmdOK)
		Me.Controls.Add(Me._TxtFile_0)
		Me.Controls.Add(Me.CmdImpostaFile)
		Me.Controls.Add(Me._lblFile_4)
		Me.Controls.Add(Me._lblFile_3)
		Me.Controls.Add(Me._lblFile_2)
		Me.Controls.Add(Me._lblFile_1)
		Me.Controls.Add(Me._lblFile_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmImpostaFileSportIdent"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Imposta file Reader"
		CType(Me.TxtFile, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdCancella, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdImposta, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblFile, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region
End Class
