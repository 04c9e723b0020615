<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmStatistiche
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
	Public WithEvents CmdStampa As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmStatistiche))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CmdEsci = New System.Windows.Forms.Button()
		Me.CmdStampa = New System.Windows.Forms.Button()
		Me.Griglia = New SourceGrid.Grid()
		Me.SuspendLayout()
		'
		'CmdEsci
		'
		Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
		Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdEsci.Location = New System.Drawing.Point(481, 304)
		Me.CmdEsci.Name = "CmdEsci"
		Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdEsci.Size = New System.Drawing.Size(73, 25)
		Me.CmdEsci.TabIndex = 2
		Me.CmdEsci.Text = "&Esci"
		Me.CmdEsci.UseVisualStyleBackColor = False
		'
		'CmdStampa
		'
		Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
		Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdStampa.Location = New System.Drawing.Point(402, 304)
		Me.CmdStampa.Name = "CmdStampa"
		Me.CmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdStampa.Size = New System.Drawing.Size(73, 25)
		Me.CmdStampa.TabIndex = 1
		Me.CmdStampa.Text = "&Stampa"
		Me.CmdStampa.UseVisualStyleBackColor = False
		'
		'Griglia
		'
		Me.Griglia.EnableSort = True
		Me.Griglia.Location = New System.Drawing.Point(6, 3)
		Me.Griglia.Name = "Griglia"
		Me.Griglia.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
		Me.Griglia.SelectionMode = SourceGrid.GridSelectionMode.Row
		Me.Griglia.Size = New System.Drawing.Size(548, 295)
		Me.Griglia.TabIndex = 3
		Me.Griglia.TabStop = True
		Me.Griglia.ToolTipText = ""
		'
		'FrmStatistiche
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(557, 334)
		Me.Controls.Add(Me.Griglia)
		Me.Controls.Add(Me.CmdEsci)
		Me.Controls.Add(Me.CmdStampa)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FrmStatistiche"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Statistiche"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Griglia As SourceGrid.Grid
#End Region
End Class
