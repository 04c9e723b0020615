<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCercaAtleti
	Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdAnnulla As System.Windows.Forms.Button
    Public WithEvents cmdOk As System.Windows.Forms.Button
    Public WithEvents cmdCerca As System.Windows.Forms.Button
    Public WithEvents txtCodice As System.Windows.Forms.TextBox
    Public WithEvents OptSocieta As System.Windows.Forms.RadioButton
    Public WithEvents optNome As System.Windows.Forms.RadioButton
    Public WithEvents txtNome As System.Windows.Forms.TextBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCercaAtleti))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdCerca = New System.Windows.Forms.Button()
        Me.txtCodice = New System.Windows.Forms.TextBox()
        Me.OptSocieta = New System.Windows.Forms.RadioButton()
        Me.optNome = New System.Windows.Forms.RadioButton()
        Me.txtNome = New System.Windows.Forms.TextBox()
        Me.Grid = New SourceGrid.Grid()
        Me.lblNessuno = New System.Windows.Forms.Label()
        Me.cmbNazioneSocieta = New System.Windows.Forms.ComboBox()
        Me.cmbElenco = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.cmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAnnulla.Location = New System.Drawing.Point(452, 280)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAnnulla.Size = New System.Drawing.Size(65, 25)
        Me.cmdAnnulla.TabIndex = 10
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdOk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOk.Location = New System.Drawing.Point(380, 280)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOk.Size = New System.Drawing.Size(65, 25)
        Me.cmdOk.TabIndex = 9
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = False
        '
        'cmdCerca
        '
        Me.cmdCerca.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdCerca.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCerca.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCerca.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCerca.Image = CType(resources.GetObject("cmdCerca.Image"), System.Drawing.Image)
        Me.cmdCerca.Location = New System.Drawing.Point(476, 8)
        Me.cmdCerca.Name = "cmdCerca"
        Me.cmdCerca.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCerca.Size = New System.Drawing.Size(41, 41)
        Me.cmdCerca.TabIndex = 7
        Me.cmdCerca.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCerca.UseVisualStyleBackColor = False
        '
        'txtCodice
        '
        Me.txtCodice.AcceptsReturn = True
        Me.txtCodice.BackColor = System.Drawing.SystemColors.Window
        Me.txtCodice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCodice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCodice.Location = New System.Drawing.Point(208, 32)
        Me.txtCodice.MaxLength = 5
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCodice.Size = New System.Drawing.Size(57, 20)
        Me.txtCodice.TabIndex = 6
        '
        'OptSocieta
        '
        Me.OptSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.OptSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSocieta.Location = New System.Drawing.Point(8, 32)
        Me.OptSocieta.Name = "OptSocieta"
        Me.OptSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSocieta.Size = New System.Drawing.Size(113, 17)
        Me.OptSocieta.TabIndex = 4
        Me.OptSocieta.TabStop = True
        Me.OptSocieta.Text = "Codice società"
        Me.OptSocieta.UseVisualStyleBackColor = False
        '
        'optNome
        '
        Me.optNome.BackColor = System.Drawing.SystemColors.Control
        Me.optNome.Checked = True
        Me.optNome.Cursor = System.Windows.Forms.Cursors.Default
        Me.optNome.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optNome.Location = New System.Drawing.Point(8, 8)
        Me.optNome.Name = "optNome"
        Me.optNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optNome.Size = New System.Drawing.Size(65, 17)
        Me.optNome.TabIndex = 1
        Me.optNome.TabStop = True
        Me.optNome.Text = "Nome"
        Me.optNome.UseVisualStyleBackColor = False
        '
        'txtNome
        '
        Me.txtNome.AcceptsReturn = True
        Me.txtNome.BackColor = System.Drawing.SystemColors.Window
        Me.txtNome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNome.Location = New System.Drawing.Point(120, 8)
        Me.txtNome.MaxLength = 0
        Me.txtNome.Name = "txtNome"
        Me.txtNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNome.Size = New System.Drawing.Size(145, 20)
        Me.txtNome.TabIndex = 2
        '
        'Grid
        '
        Me.Grid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
                    Or System.Windows.Forms.AnchorStyles.Left)  _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Grid.EnableSort = True
        Me.Grid.Location = New System.Drawing.Point(3, 58)
        Me.Grid.Name = "Grid"
        Me.Grid.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid.Size = New System.Drawing.Size(512, 216)
        Me.Grid.TabIndex = 8
        Me.Grid.TabStop = True
        Me.Grid.ToolTipText = ""
        '
        'lblNessuno
        '
        Me.lblNessuno.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNessuno.AutoSize = True
        Me.lblNessuno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNessuno.ForeColor = System.Drawing.Color.Maroon
        Me.lblNessuno.Location = New System.Drawing.Point(5, 286)
        Me.lblNessuno.Name = "lblNessuno"
        Me.lblNessuno.Size = New System.Drawing.Size(129, 13)
        Me.lblNessuno.TabIndex = 31
        Me.lblNessuno.Text = "Nessun atleta trovato"
        Me.lblNessuno.Visible = False
        '
        'cmbNazioneSocieta
        '
        Me.cmbNazioneSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.cmbNazioneSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbNazioneSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbNazioneSocieta.Location = New System.Drawing.Point(120, 31)
        Me.cmbNazioneSocieta.Name = "cmbNazioneSocieta"
        Me.cmbNazioneSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbNazioneSocieta.Size = New System.Drawing.Size(82, 21)
        Me.cmbNazioneSocieta.TabIndex = 5
        '
        'cmbElenco
        '
        Me.cmbElenco.BackColor = System.Drawing.SystemColors.Window
        Me.cmbElenco.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbElenco.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbElenco.Location = New System.Drawing.Point(333, 7)
        Me.cmbElenco.Name = "cmbElenco"
        Me.cmbElenco.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbElenco.Size = New System.Drawing.Size(126, 21)
        Me.cmbElenco.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(274, 10)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(49, 17)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "Elenco"
        '
        'frmCercaAtleti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(519, 308)
        Me.Controls.Add(Me.cmbElenco)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.cmbNazioneSocieta)
        Me.Controls.Add(Me.lblNessuno)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.cmdCerca)
        Me.Controls.Add(Me.txtCodice)
        Me.Controls.Add(Me.OptSocieta)
        Me.Controls.Add(Me.optNome)
        Me.Controls.Add(Me.txtNome)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 300)
        Me.Name = "frmCercaAtleti"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cerca Atleti"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Grid As SourceGrid.Grid
	Friend WithEvents lblNessuno As System.Windows.Forms.Label
    Public WithEvents cmbNazioneSocieta As System.Windows.Forms.ComboBox
    Public WithEvents cmbElenco As System.Windows.Forms.ComboBox
    Public WithEvents Label13 As System.Windows.Forms.Label
End Class
