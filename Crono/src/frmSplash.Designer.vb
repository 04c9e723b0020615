<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplash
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
	Public WithEvents picLogo As System.Windows.Forms.PictureBox
	Public WithEvents lblVersion As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblCopyright As System.Windows.Forms.Label
	Public WithEvents fraMainFrame As System.Windows.Forms.GroupBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.fraMainFrame = New System.Windows.Forms.GroupBox
		Me.Image1 = New System.Windows.Forms.PictureBox
		Me.picLogo = New System.Windows.Forms.PictureBox
		Me.lblVersion = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lblCopyright = New System.Windows.Forms.Label
		Me.fraMainFrame.SuspendLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(298, 183)
		Me.ControlBox = False
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 3)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSplash"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.fraMainFrame.BackColor = System.Drawing.SystemColors.Control
		Me.fraMainFrame.Controls.Add(Me.Image1)
		Me.fraMainFrame.Controls.Add(Me.picLogo)
		Me.fraMainFrame.Controls.Add(Me.lblVersion)
		Me.fraMainFrame.Controls.Add(Me.Label1)
		Me.fraMainFrame.Controls.Add(Me.lblCopyright)
		Me.fraMainFrame.ForeColor = System.Drawing.SystemColors.ControlText
		Me.fraMainFrame.Location = New System.Drawing.Point(8, 0)
		Me.fraMainFrame.Name = "fraMainFrame"
		Me.fraMainFrame.Padding = New System.Windows.Forms.Padding(0)
		Me.fraMainFrame.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.fraMainFrame.Size = New System.Drawing.Size(284, 177)
		Me.fraMainFrame.TabIndex = 0
		Me.fraMainFrame.TabStop = False
		Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
		Me.Image1.Location = New System.Drawing.Point(82, 26)
		Me.Image1.Name = "Image1"
		Me.Image1.Size = New System.Drawing.Size(120, 36)
		Me.Image1.TabIndex = 6
		Me.Image1.TabStop = False
		Me.picLogo.BackColor = System.Drawing.SystemColors.Control
		Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.picLogo.Cursor = System.Windows.Forms.Cursors.Default
		Me.picLogo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
		Me.picLogo.Location = New System.Drawing.Point(23, 75)
		Me.picLogo.Name = "picLogo"
		Me.picLogo.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.picLogo.Size = New System.Drawing.Size(36, 36)
		Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picLogo.TabIndex = 4
		Me.picLogo.TabStop = False
		Me.lblVersion.AutoSize = True
		Me.lblVersion.BackColor = System.Drawing.SystemColors.Control
		Me.lblVersion.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblVersion.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblVersion.Location = New System.Drawing.Point(158, 111)
		Me.lblVersion.Name = "lblVersion"
		Me.lblVersion.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblVersion.Size = New System.Drawing.Size(74, 13)
		Me.lblVersion.TabIndex = 2
		Me.lblVersion.Tag = "Versione"
		Me.lblVersion.Text = "Versione 2.2.x"
		Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Verdana", 18.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(74, 75)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(199, 49)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = "Obterex Crono"
		Me.lblCopyright.BackColor = System.Drawing.SystemColors.Control
		Me.lblCopyright.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblCopyright.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblCopyright.Location = New System.Drawing.Point(40, 152)
		Me.lblCopyright.Name = "lblCopyright"
		Me.lblCopyright.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblCopyright.Size = New System.Drawing.Size(233, 17)
		Me.lblCopyright.TabIndex = 1
		Me.lblCopyright.Tag = "Copyright"
		Me.lblCopyright.Text = "Copyright © 2003-2018 Valmora Soft"
		Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.Controls.Add(Me.fraMainFrame)
		Me.fraMainFrame.ResumeLayout(False)
		Me.fraMainFrame.PerformLayout()
		CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
#End Region 
End Class
