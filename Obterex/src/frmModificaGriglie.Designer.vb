<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmModificaGriglie
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmModificaGriglie))
        Me.GridAtleti = New SourceGrid.DataGrid()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdSchema = New System.Windows.Forms.Button()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.cmdEsci = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GridAtleti
        '
        Me.GridAtleti.DeleteQuestionMessage = "Are you sure to delete all the selected rows?"
        Me.GridAtleti.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridAtleti.EnableSort = False
        Me.GridAtleti.FixedRows = 1
        Me.GridAtleti.Location = New System.Drawing.Point(0, 0)
        Me.GridAtleti.MinimumSize = New System.Drawing.Size(274, 274)
        Me.GridAtleti.Name = "GridAtleti"
        Me.GridAtleti.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.GridAtleti.Size = New System.Drawing.Size(548, 309)
        Me.GridAtleti.TabIndex = 3
        Me.GridAtleti.TabStop = True
        Me.GridAtleti.ToolTipText = ""
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdSchema)
        Me.GroupBox1.Controls.Add(Me.cmbCategoria)
        Me.GroupBox1.Controls.Add(Me.lblCategoria)
        Me.GroupBox1.Controls.Add(Me.cmdEsci)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 309)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(548, 55)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        '
        'cmdSchema
        '
        Me.cmdSchema.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSchema.Location = New System.Drawing.Point(386, 13)
        Me.cmdSchema.Name = "cmdSchema"
        Me.cmdSchema.Size = New System.Drawing.Size(75, 35)
        Me.cmdSchema.TabIndex = 2
        Me.cmdSchema.Text = "Visualizza Schema"
        Me.cmdSchema.UseVisualStyleBackColor = True
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(65, 16)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(132, 21)
        Me.cmbCategoria.TabIndex = 2
        '
        'lblCategoria
        '
        Me.lblCategoria.AutoSize = True
        Me.lblCategoria.Location = New System.Drawing.Point(7, 19)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(52, 13)
        Me.lblCategoria.TabIndex = 1
        Me.lblCategoria.Text = "Categoria"
        '
        'cmdEsci
        '
        Me.cmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEsci.Location = New System.Drawing.Point(467, 14)
        Me.cmdEsci.Name = "cmdEsci"
        Me.cmdEsci.Size = New System.Drawing.Size(75, 34)
        Me.cmdEsci.TabIndex = 3
        Me.cmdEsci.Text = "Esci"
        Me.cmdEsci.UseVisualStyleBackColor = True
        '
        'frmModificaGriglie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(548, 364)
        Me.Controls.Add(Me.GridAtleti)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(564, 402)
        Me.Name = "frmModificaGriglie"
        Me.Text = "Modifica Griglie"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GridAtleti As SourceGrid.DataGrid
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents cmdEsci As System.Windows.Forms.Button
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSchema As System.Windows.Forms.Button
End Class
