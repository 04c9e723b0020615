<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLeggenda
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
        Me.lvLeggenda = New System.Windows.Forms.ListView()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvLeggenda
        '
        Me.lvLeggenda.View = System.Windows.Forms.View.Details
        Me.lvLeggenda.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvLeggenda.FullRowSelect = True
        Me.lvLeggenda.Location = New System.Drawing.Point(12, 12)
        Me.lvLeggenda.Name = "lvLeggenda"
        Me.lvLeggenda.Size = New System.Drawing.Size(306, 276)
        Me.lvLeggenda.TabIndex = 0
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Location = New System.Drawing.Point(243, 296)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 1
        Me.cmdChiudi.Text = "Chiudi"
        '
        'FrmLeggenda
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(330, 330)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lvLeggenda, Me.cmdChiudi})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmLeggenda"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Leggenda"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvLeggenda As System.Windows.Forms.ListView
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
