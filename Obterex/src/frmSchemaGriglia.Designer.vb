<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSchemaGriglia
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Grid = New SourceGrid.Grid()
        Me.GridPercorsi = New SourceGrid.Grid()
        Me.GridCategorie = New SourceGrid.Grid()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Grid
        '
        Me.Grid.EnableSort = False
        Me.Grid.ToolTipText = ""
        Me.Grid.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Grid.Location = New System.Drawing.Point(12, 12)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(600, 500)
        Me.Grid.TabIndex = 0
        '
        'GridPercorsi
        '
        Me.GridPercorsi.EnableSort = False
        Me.GridPercorsi.ToolTipText = ""
        Me.GridPercorsi.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridPercorsi.Location = New System.Drawing.Point(620, 12)
        Me.GridPercorsi.Name = "GridPercorsi"
        Me.GridPercorsi.Size = New System.Drawing.Size(268, 200)
        Me.GridPercorsi.TabIndex = 1
        '
        'GridCategorie
        '
        Me.GridCategorie.EnableSort = False
        Me.GridCategorie.ToolTipText = ""
        Me.GridCategorie.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GridCategorie.Location = New System.Drawing.Point(620, 220)
        Me.GridCategorie.Name = "GridCategorie"
        Me.GridCategorie.Size = New System.Drawing.Size(268, 292)
        Me.GridCategorie.TabIndex = 2
        '
        'cmdStampa
        '
        Me.cmdStampa.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdStampa.Location = New System.Drawing.Point(620, 522)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(100, 25)
        Me.cmdStampa.TabIndex = 3
        Me.cmdStampa.Text = "Stampa"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdChiudi.Location = New System.Drawing.Point(813, 522)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 4
        Me.cmdChiudi.Text = "Chiudi"
        '
        'frmSchemaGriglia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(900, 560)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Grid, Me.GridPercorsi, Me.GridCategorie, Me.cmdStampa, Me.cmdChiudi})
        Me.Name = "frmSchemaGriglia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Schema Griglia"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Grid As SourceGrid.Grid
    Friend WithEvents GridPercorsi As SourceGrid.Grid
    Friend WithEvents GridCategorie As SourceGrid.Grid
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
