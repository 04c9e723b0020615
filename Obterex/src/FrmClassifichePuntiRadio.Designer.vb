<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmClassifichePuntiRadio
#Region " Codice generato da Progettazione Windows Form "

	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents CmdStampa As System.Windows.Forms.Button
    Public WithEvents CmbCategoria As System.Windows.Forms.ComboBox
    Public WithEvents CmdEsci As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClassifichePuntiRadio))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.CmdStampa = New System.Windows.Forms.Button()
		Me.CmbCategoria = New System.Windows.Forms.ComboBox()
		Me.CmdEsci = New System.Windows.Forms.Button()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Griglia = New SourceGrid.Grid()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.cmbPunto = New System.Windows.Forms.ComboBox()
		Me.SuspendLayout()
		'
		'CmdStampa
		'
		Me.CmdStampa.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
		Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdStampa.Location = New System.Drawing.Point(415, 398)
		Me.CmdStampa.Name = "CmdStampa"
		Me.CmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdStampa.Size = New System.Drawing.Size(65, 25)
		Me.CmdStampa.TabIndex = 3
		Me.CmdStampa.Text = "&Stampa"
		Me.CmdStampa.UseVisualStyleBackColor = False
		'
		'CmbCategoria
		'
		Me.CmbCategoria.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.CmbCategoria.BackColor = System.Drawing.SystemColors.Window
		Me.CmbCategoria.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmbCategoria.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmbCategoria.Location = New System.Drawing.Point(74, 398)
		Me.CmbCategoria.Name = "CmbCategoria"
		Me.CmbCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmbCategoria.Size = New System.Drawing.Size(136, 21)
		Me.CmbCategoria.TabIndex = 2
		'
		'CmdEsci
		'
		Me.CmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
		Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CmdEsci.Location = New System.Drawing.Point(486, 398)
		Me.CmdEsci.Name = "CmdEsci"
		Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmdEsci.Size = New System.Drawing.Size(65, 25)
		Me.CmdEsci.TabIndex = 5
		Me.CmdEsci.Text = "&Esci"
		Me.CmdEsci.UseVisualStyleBackColor = False
		'
		'Label1
		'
		Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(12, 401)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(75, 17)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Categoria"
		'
		'Griglia
		'
		Me.Griglia.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
		Me.Griglia.EnableSort = True
		Me.Griglia.Location = New System.Drawing.Point(12, 12)
		Me.Griglia.Name = "Griglia"
		Me.Griglia.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
		Me.Griglia.SelectionMode = SourceGrid.GridSelectionMode.Row
		Me.Griglia.Size = New System.Drawing.Size(539, 378)
		Me.Griglia.TabIndex = 6
		Me.Griglia.TabStop = True
		Me.Griglia.ToolTipText = ""
		'
		'Label2
		'
		Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(216, 401)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(75, 17)
		Me.Label2.TabIndex = 7
		Me.Label2.Text = "Punto"
		'
		'cmbPunto
		'
		Me.cmbPunto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.cmbPunto.BackColor = System.Drawing.SystemColors.Window
		Me.cmbPunto.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbPunto.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbPunto.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbPunto.Location = New System.Drawing.Point(260, 398)
		Me.cmbPunto.Name = "cmbPunto"
		Me.cmbPunto.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbPunto.Size = New System.Drawing.Size(103, 21)
		Me.cmbPunto.TabIndex = 8
		'
		'FrmClassifichePuntiRadio
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(563, 434)
		Me.Controls.Add(Me.cmbPunto)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Griglia)
		Me.Controls.Add(Me.CmdStampa)
		Me.Controls.Add(Me.CmbCategoria)
		Me.Controls.Add(Me.CmdEsci)
		Me.Controls.Add(Me.Label1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.MinimumSize = New System.Drawing.Size(579, 473)
		Me.Name = "FrmClassifichePuntiRadio"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Classifiche Punti Radio"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Griglia As SourceGrid.Grid
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents cmbPunto As System.Windows.Forms.ComboBox
#End Region
End Class
