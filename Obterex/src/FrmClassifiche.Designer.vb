<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmClassifiche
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
	Public WithEvents CmdStampa As System.Windows.Forms.Button
	Public WithEvents CmbCategoria As System.Windows.Forms.ComboBox
	Public WithEvents CmdEsci As System.Windows.Forms.Button
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClassifiche))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.CmdStampa = New System.Windows.Forms.Button
Me.CmbCategoria = New System.Windows.Forms.ComboBox
Me.CmdEsci = New System.Windows.Forms.Button
Me.Label1 = New System.Windows.Forms.Label
Me.Griglia = New SourceGrid.Grid
Me.SuspendLayout()
'
'CmdStampa
'
Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
Me.CmdStampa.Location = New System.Drawing.Point(372, 404)
Me.CmdStampa.Name = "CmdStampa"
Me.CmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CmdStampa.Size = New System.Drawing.Size(65, 25)
Me.CmdStampa.TabIndex = 3
Me.CmdStampa.Text = "&Stampa"
Me.CmdStampa.UseVisualStyleBackColor = False
'
'CmbCategoria
'
Me.CmbCategoria.BackColor = System.Drawing.SystemColors.Window
Me.CmbCategoria.Cursor = System.Windows.Forms.Cursors.Default
Me.CmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.CmbCategoria.ForeColor = System.Drawing.SystemColors.WindowText
Me.CmbCategoria.Location = New System.Drawing.Point(77, 408)
Me.CmbCategoria.Name = "CmbCategoria"
Me.CmbCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CmbCategoria.Size = New System.Drawing.Size(136, 21)
Me.CmbCategoria.TabIndex = 2
'
'CmdEsci
'
Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
Me.CmdEsci.Location = New System.Drawing.Point(443, 404)
Me.CmdEsci.Name = "CmdEsci"
Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CmdEsci.Size = New System.Drawing.Size(65, 25)
Me.CmdEsci.TabIndex = 5
Me.CmdEsci.Text = "&Esci"
Me.CmdEsci.UseVisualStyleBackColor = False
'
'Label1
'
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label1.Location = New System.Drawing.Point(12, 407)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(75, 17)
Me.Label1.TabIndex = 4
Me.Label1.Text = "Categoria"
'
'Griglia
'
Me.Griglia.EnableSort = True
Me.Griglia.Location = New System.Drawing.Point(12, 12)
Me.Griglia.Name = "Griglia"
Me.Griglia.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
Me.Griglia.SelectionMode = SourceGrid.GridSelectionMode.Row
Me.Griglia.Size = New System.Drawing.Size(487, 378)
Me.Griglia.TabIndex = 6
Me.Griglia.TabStop = True
Me.Griglia.ToolTipText = ""
'
'FrmClassifiche
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(511, 434)
Me.Controls.Add(Me.Griglia)
Me.Controls.Add(Me.CmdStampa)
Me.Controls.Add(Me.CmbCategoria)
Me.Controls.Add(Me.CmdEsci)
Me.Controls.Add(Me.Label1)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(3, 22)
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "FrmClassifiche"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "Classifiche"
Me.ResumeLayout(False)

End Sub
    Friend WithEvents Griglia As SourceGrid.Grid
#End Region 
End Class
