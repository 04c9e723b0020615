<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegioni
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegioni))
        Me.Grid = New SourceGrid.Grid()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdSelTutto = New System.Windows.Forms.Button()
        Me.cmdDesTutto = New System.Windows.Forms.Button()
        Me.cmbFiltro = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.EnableSort = True
        Me.Grid.Location = New System.Drawing.Point(3, 31)
        Me.Grid.Name = "Grid"
        Me.Grid.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid.Size = New System.Drawing.Size(380, 291)
        Me.Grid.TabIndex = 0
        Me.Grid.TabStop = True
        Me.Grid.ToolTipText = ""
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(227, 328)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 37)
        Me.cmdOk.TabIndex = 1
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.Location = New System.Drawing.Point(308, 328)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 37)
        Me.cmdAnnulla.TabIndex = 2
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'cmdSelTutto
        '
        Me.cmdSelTutto.Location = New System.Drawing.Point(3, 329)
        Me.cmdSelTutto.Name = "cmdSelTutto"
        Me.cmdSelTutto.Size = New System.Drawing.Size(75, 36)
        Me.cmdSelTutto.TabIndex = 3
        Me.cmdSelTutto.Text = "Seleziona Tutto"
        Me.cmdSelTutto.UseVisualStyleBackColor = True
        '
        'cmdDesTutto
        '
        Me.cmdDesTutto.Location = New System.Drawing.Point(84, 329)
        Me.cmdDesTutto.Name = "cmdDesTutto"
        Me.cmdDesTutto.Size = New System.Drawing.Size(75, 36)
        Me.cmdDesTutto.TabIndex = 4
        Me.cmdDesTutto.Text = "Deseleziona Tutto"
        Me.cmdDesTutto.UseVisualStyleBackColor = True
        '
        'cmbFiltro
        '
        Me.cmbFiltro.FormattingEnabled = True
        Me.cmbFiltro.Location = New System.Drawing.Point(130, 4)
        Me.cmbFiltro.Name = "cmbFiltro"
        Me.cmbFiltro.Size = New System.Drawing.Size(172, 21)
        Me.cmbFiltro.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Filtra regioni per:"
        '
        'frmRegioni
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 369)
        Me.Controls.Add(Me.cmbFiltro)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmdDesTutto)
        Me.Controls.Add(Me.cmdSelTutto)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Grid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegioni"
        Me.Text = "Seleziona Regione"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Grid As SourceGrid.Grid
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmdSelTutto As System.Windows.Forms.Button
    Friend WithEvents cmdDesTutto As System.Windows.Forms.Button
    Friend WithEvents cmbFiltro As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
