<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmIncasso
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
	Public WithEvents CmbSocieta As System.Windows.Forms.ComboBox
	Public WithEvents CmdEsci As System.Windows.Forms.Button
	Public WithEvents Barra As System.Windows.Forms.ProgressBar
	Public WithEvents LblLeggenda As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmIncasso))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdStampa = New System.Windows.Forms.Button()
        Me.CmbSocieta = New System.Windows.Forms.ComboBox()
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me.Barra = New System.Windows.Forms.ProgressBar()
        Me.LblLeggenda = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Grid = New SourceGrid.Grid()
        Me.SuspendLayout()
        '
        'CmdStampa
        '
        Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStampa.Location = New System.Drawing.Point(8, 367)
        Me.CmdStampa.Name = "CmdStampa"
        Me.CmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStampa.Size = New System.Drawing.Size(73, 25)
        Me.CmdStampa.TabIndex = 2
        Me.CmdStampa.Text = "&Stampa"
        Me.CmdStampa.UseVisualStyleBackColor = False
        '
        'CmbSocieta
        '
        Me.CmbSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.CmbSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbSocieta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbSocieta.Location = New System.Drawing.Point(142, 370)
        Me.CmbSocieta.Name = "CmbSocieta"
        Me.CmbSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbSocieta.Size = New System.Drawing.Size(276, 21)
        Me.CmbSocieta.TabIndex = 3
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(424, 368)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(65, 25)
        Me.CmdEsci.TabIndex = 5
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'Barra
        '
        Me.Barra.Location = New System.Drawing.Point(8, 347)
        Me.Barra.Name = "Barra"
        Me.Barra.Size = New System.Drawing.Size(479, 17)
        Me.Barra.TabIndex = 1
        Me.Barra.Visible = False
        '
        'LblLeggenda
        '
        Me.LblLeggenda.BackColor = System.Drawing.SystemColors.Control
        Me.LblLeggenda.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblLeggenda.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblLeggenda.Location = New System.Drawing.Point(8, 347)
        Me.LblLeggenda.Name = "LblLeggenda"
        Me.LblLeggenda.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblLeggenda.Size = New System.Drawing.Size(481, 17)
        Me.LblLeggenda.TabIndex = 6
        Me.LblLeggenda.Text = "NC: Noleggio Card"
        Me.LblLeggenda.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(87, 371)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Società"
        '
        'Grid
        '
        Me.Grid.EnableSort = True
        Me.Grid.Location = New System.Drawing.Point(8, 12)
        Me.Grid.Name = "Grid"
        Me.Grid.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid.Size = New System.Drawing.Size(481, 329)
        Me.Grid.TabIndex = 14
        Me.Grid.TabStop = True
        Me.Grid.ToolTipText = ""
        '
        'FrmIncasso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(498, 397)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.CmdStampa)
        Me.Controls.Add(Me.CmbSocieta)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.Barra)
        Me.Controls.Add(Me.LblLeggenda)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmIncasso"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Iscrizioni"
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents Grid As SourceGrid.Grid
#End Region
End Class
