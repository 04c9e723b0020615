<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSocieta
#Region "Windows Form Designer generated code "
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
    Public WithEvents CmdSeleziona As System.Windows.Forms.Button
    Public WithEvents CmdEsci As System.Windows.Forms.Button
    Public WithEvents CmdCerca As System.Windows.Forms.Button
	Public WithEvents CmbSocieta As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSocieta))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdSeleziona = New System.Windows.Forms.Button
        Me.CmdEsci = New System.Windows.Forms.Button
        Me.CmdCerca = New System.Windows.Forms.Button
        Me.CmbSocieta = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CmdSeleziona
        '
        Me.CmdSeleziona.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSeleziona.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSeleziona.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSeleziona.Location = New System.Drawing.Point(85, 56)
        Me.CmdSeleziona.Name = "CmdSeleziona"
        Me.CmdSeleziona.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSeleziona.Size = New System.Drawing.Size(76, 25)
        Me.CmdSeleziona.TabIndex = 4
        Me.CmdSeleziona.Text = "&Seleziona"
        Me.CmdSeleziona.UseVisualStyleBackColor = False
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(167, 56)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(76, 25)
        Me.CmdEsci.TabIndex = 3
        Me.CmdEsci.Text = "&Annulla"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'CmdCerca
        '
        Me.CmdCerca.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCerca.Location = New System.Drawing.Point(3, 56)
        Me.CmdCerca.Name = "CmdCerca"
        Me.CmdCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCerca.Size = New System.Drawing.Size(76, 25)
        Me.CmdCerca.TabIndex = 2
        Me.CmdCerca.Text = "&Cerca"
        Me.CmdCerca.UseVisualStyleBackColor = False
        '
        'CmbSocieta
        '
        Me.CmbSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.CmbSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbSocieta.Location = New System.Drawing.Point(3, 29)
        Me.CmbSocieta.Name = "CmbSocieta"
        Me.CmbSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbSocieta.Size = New System.Drawing.Size(240, 21)
        Me.CmbSocieta.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(0, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Elenco Società "
        '
        'FrmSocieta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(247, 84)
        Me.Controls.Add(Me.CmdSeleziona)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.CmdCerca)
        Me.Controls.Add(Me.CmbSocieta)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSocieta"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Società"
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
