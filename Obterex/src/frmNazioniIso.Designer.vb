<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNazioniIso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNazioniIso))
        Me.Grid = New SourceGrid.Grid()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdSelTutto = New System.Windows.Forms.Button()
        Me.cmdDesTutto = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmbCodice = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmbFiltro = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.EnableSort = True
        Me.Grid.Location = New System.Drawing.Point(3, 61)
        Me.Grid.Name = "Grid"
        Me.Grid.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid.Size = New System.Drawing.Size(380, 261)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Usa codice:"
        '
        'cmbCodice
        '
        Me.cmbCodice.FormattingEnabled = True
        Me.cmbCodice.Location = New System.Drawing.Point(130, 6)
        Me.cmbCodice.Name = "cmbCodice"
        Me.cmbCodice.Size = New System.Drawing.Size(172, 21)
        Me.cmbCodice.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Filtra nazioni per:"
        '
        'cmbFiltro
        '
        Me.cmbFiltro.FormattingEnabled = True
        Me.cmbFiltro.Location = New System.Drawing.Point(130, 33)
        Me.cmbFiltro.Name = "cmbFiltro"
        Me.cmbFiltro.Size = New System.Drawing.Size(172, 21)
        Me.cmbFiltro.TabIndex = 8
        '
        'frmNazioniIso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 369)
        Me.Controls.Add(Me.cmbFiltro)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbCodice)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdDesTutto)
        Me.Controls.Add(Me.cmdSelTutto)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Grid)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNazioniIso"
        Me.Text = "Seleziona Nazioni (Iso 3166-1)"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Grid As SourceGrid.Grid
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmdSelTutto As System.Windows.Forms.Button
    Friend WithEvents cmdDesTutto As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbCodice As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbFiltro As System.Windows.Forms.ComboBox
End Class
