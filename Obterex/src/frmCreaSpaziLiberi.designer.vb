<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreaSpaziLiberi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreaSpaziLiberi))
        Me.cmdCrea = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.Grid = New SourceGrid.Grid()
        Me.SuspendLayout()
        '
        'cmdCrea
        '
        Me.cmdCrea.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdCrea.Location = New System.Drawing.Point(57, 305)
        Me.cmdCrea.Name = "cmdCrea"
        Me.cmdCrea.Size = New System.Drawing.Size(75, 23)
        Me.cmdCrea.TabIndex = 7
        Me.cmdCrea.Text = "Crea"
        Me.cmdCrea.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(191, 305)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 9
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'Grid
        '
        Me.Grid.EnableSort = True
        Me.Grid.Location = New System.Drawing.Point(12, 12)
        Me.Grid.Name = "Grid"
        Me.Grid.OptimizeMode = SourceGrid.CellOptimizeMode.ForRows
        Me.Grid.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Grid.Size = New System.Drawing.Size(299, 287)
        Me.Grid.TabIndex = 10
        Me.Grid.TabStop = True
        Me.Grid.ToolTipText = ""
        '
        'frmCreaSpaziLiberi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(323, 334)
        Me.Controls.Add(Me.Grid)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdCrea)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreaSpaziLiberi"
        Me.Text = "Crea Spazi Liberi"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdCrea As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents Grid As SourceGrid.Grid
End Class
